' Reads the configuration tabs of the main form back into shared configuration structures. Output
' and LED function combos are copied as index codes into CnfgIOPrm, and each of the four sounder
' pages is copied into CnfgSnd01Prm or CnfgSnd23Prm. For a sounder, the page packs enable flags
' and combo choices through RevParseSndData, stores limits scaled by ten, interleaves the sound
' table from SndTable, and copies three texts into byte buffers after FlushToChr. Bit-field
' helpers unpack and pack the 16-bit input word and unpack the 16-bit sounder word. Every method
' catches its own exceptions, so a failure stops partway instead of propagating.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports
Imports System.Threading
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region " Methods : GUI and Measurement mode timer "

    ''' <summary>
    ''' Copies the function choice of the first six digital outputs into DigOUTParam slots 0 to 5.
    ''' The stored code is the combo's zero-based SelectedIndex, so the order of items in each combo
    ''' defines the code values. A combo with no selection has SelectedIndex -1, which CUShort
    ''' cannot convert, so an OverflowException ends the copy at that output: earlier slots keep
    ''' their new values and later slots keep their previous ones.
    ''' </summary>
    Private Sub GetPageStdOutConfig()

        ' The exception is not passed on, so the caller cannot tell a complete read from one that
        ' stopped partway.
        Try
            ' **** Standard Configuration FSM Std. Page : Tab - Outputs : Fill 6 values to CnfgIOPrm.DigOUTParam[] variable ****
            CnfgIOPrm.DigOUTParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex)
            CnfgIOPrm.DigOUTParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex)
            CnfgIOPrm.DigOUTParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex)
            CnfgIOPrm.DigOUTParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex)
            CnfgIOPrm.DigOUTParam(4) = CUShort(CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex)
            CnfgIOPrm.DigOUTParam(5) = CUShort(CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex)
        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageStdOutConfig() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies outputs OUT-09 to OUT-40 from the extended page into DigOUTParam, always at slot =
    ''' output number minus one; for example, OUT-25 goes to slot 24. GetPageStdOutConfig fills
    ''' slots 0 to 5, so the two pages write disjoint parts of the same array. The same rule applies
    ''' as on the standard page: the first combo without a selection ends the copy there.
    ''' </summary>
    Private Sub GetPageExtOutConfig()

        Try
            ' **** Standard Configuration FSM Ext. Page : Tab - Outputs : Fill 32 values (OUT-09 to OUT-40) to CnfgIOPrm.DigOUTParam[] variable ****
            CnfgIOPrm.DigOUTParam(8) = CUShort(CmbBx_Cnfg_Fnc_DigOUT09.SelectedIndex)
            CnfgIOPrm.DigOUTParam(9) = CUShort(CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex)
            CnfgIOPrm.DigOUTParam(10) = CUShort(CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex)
            CnfgIOPrm.DigOUTParam(11) = CUShort(CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex)
            ' 14/04/2011
            CnfgIOPrm.DigOUTParam(12) = CUShort(CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex)
            CnfgIOPrm.DigOUTParam(13) = CUShort(CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex)
            CnfgIOPrm.DigOUTParam(14) = CUShort(CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex)
            CnfgIOPrm.DigOUTParam(15) = CUShort(CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex)
            CnfgIOPrm.DigOUTParam(16) = CUShort(CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex)
            CnfgIOPrm.DigOUTParam(17) = CUShort(CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex)
            CnfgIOPrm.DigOUTParam(18) = CUShort(CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex)
            ' Unlike its neighbours, this slot is chosen by HarmChnIxMax rather than a literal, so
            ' where OUT-20 is stored follows that value.
            CnfgIOPrm.DigOUTParam(HarmChnIxMax) = CUShort(CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex)
            ' 14/04/2011
            CnfgIOPrm.DigOUTParam(20) = CUShort(CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex)
            CnfgIOPrm.DigOUTParam(21) = CUShort(CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex)
            CnfgIOPrm.DigOUTParam(22) = CUShort(CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex)
            ' 14/04/2011
            CnfgIOPrm.DigOUTParam(23) = CUShort(CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex)
            CnfgIOPrm.DigOUTParam(24) = CUShort(CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex)
            CnfgIOPrm.DigOUTParam(25) = CUShort(CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex)
            CnfgIOPrm.DigOUTParam(26) = CUShort(CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex)
            CnfgIOPrm.DigOUTParam(27) = CUShort(CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex)
            CnfgIOPrm.DigOUTParam(28) = CUShort(CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex)
            CnfgIOPrm.DigOUTParam(29) = CUShort(CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex)
            CnfgIOPrm.DigOUTParam(30) = CUShort(CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex)
            ' 12/06/2013
            CnfgIOPrm.DigOUTParam(31) = CUShort(CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex)
            CnfgIOPrm.DigOUTParam(32) = CUShort(CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex)
            CnfgIOPrm.DigOUTParam(33) = CUShort(CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex)
            CnfgIOPrm.DigOUTParam(34) = CUShort(CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex)
            CnfgIOPrm.DigOUTParam(35) = CUShort(CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex)
            CnfgIOPrm.DigOUTParam(36) = CUShort(CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex)
            CnfgIOPrm.DigOUTParam(37) = CUShort(CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex)
            CnfgIOPrm.DigOUTParam(38) = CUShort(CmbBx_Cnfg_Fnc_DigOUT39.SelectedIndex)
            CnfgIOPrm.DigOUTParam(39) = CUShort(CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex)

        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageExtOutConfig() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies the four LED function choices into LEDParam slots 0 to 3, using the same zero-based
    ''' SelectedIndex encoding and the same stop-at-first-failure behaviour as the output pages.
    ''' </summary>
    Private Sub GetPageLedOutConfig()
        Try
            CnfgIOPrm.LEDParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex)
            CnfgIOPrm.LEDParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex)
            CnfgIOPrm.LEDParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex)
            CnfgIOPrm.LEDParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex)
        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageLedOutConfig() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gathers sounder 1's page into the Snd0 fields of CnfgSnd01Prm, so the page number is one
    ''' higher than the field prefix, and row 0 of SndTable is used. Four enable checkboxes each set
    ''' a one-bit flag and, when ticked, a limit scaled by ten. The flags and combo indexes are then
    ''' packed into Snd0TypParam, after which the 16-step sound table and the three text buffers are
    ''' filled. An exception at any step leaves the later fields of the structure as they were.
    ''' </summary>
    Private Sub GetPageSnd1Config()

        Try
            Dim SndIx As Integer
            Dim ParsSndPars As SndTypDataPars
            Dim AlrmStrgChrAry As Byte()
            Dim AlrmStrgByteIx As Integer
            Dim SndNameStrgIxMax As Integer
            Dim LoAlrmStrIxMax As Integer
            Dim HiAlrmStrIxMax As Integer

            ' Fill values to CnfgSnd01Prm structure //
            ParsSndPars.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex

            ParsSndPars.UnUsed = 0
            ' When a packed word is read back by ParseSndData, AlarmLvl comes from one bit and
            ' AlarmHnd and AlarmOpn from two bits each, so those are the widths these raw combo
            ' indexes have to fit.
            ParsSndPars.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            ParsSndPars.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            ParsSndPars.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            ' Low Alarm Enabled / Disabled ? //
            If (ChckBx_LowAlrmEnb_Snd1.Checked = True) Then
                ParsSndPars.LoAlrm = 1
                ' Limits are kept as tenths in a Short; for example, a NumUpDwn value of 12.5
                ' becomes 125. CShort rounds any remaining fraction to an integer. A scaled value
                ' outside -32768 to 32767 raises OverflowException, which ends the method before
                ' the flags are packed and the table and texts are copied.
                CnfgSnd01Prm.Snd0LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd1.Value * 10)
            Else
                ParsSndPars.LoAlrm = 0
                ' A disabled limit is stored as 0 with its flag bit 0. A ticked box with a value
                ' of 0.0 also stores 0, so only the flag tells the two cases apart.
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            ' Low Warning Enabled / Disabled ? //
            If (ChckBx_LowWarnEnb_Snd1.Checked = True) Then
                ParsSndPars.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = CShort(NumUpDwn_LowWarn_Snd1.Value * 10)
            Else
                ParsSndPars.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            ' High Alarm Enabled / Disabled ? //
            If (ChckBx_HighAlrmEnb_Snd1.Checked = True) Then
                ParsSndPars.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd1.Value * 10)
            Else
                ParsSndPars.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            ' High Warning Enabled / Disabled ? //
            If (ChckBx_HighWarnEnb_Snd1.Checked = True) Then
                ParsSndPars.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = CShort(NumUpDwn_HighWarn_Snd1.Value * 10)
            Else
                ParsSndPars.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If
            ' Parse the sounder type structure variable's each member Value and store into CnfgSnd01Prm.Snd0TypParam //
            CnfgSnd01Prm.Snd0TypParam = RevParseSndData(ParsSndPars)
            ' Fill Sound Table's ON-State and OFF-State Values //
            For SndIx = 0 To 15 Step 1
                ' Each of the 16 steps takes two consecutive entries: the even index holds
                ' SndTable's third index 0 (ON) and the odd index holds third index 1 (OFF). For
                ' example, step 3 fills entries 6 and 7. Snd0Table therefore needs at least 32
                ' entries.
                CnfgSnd01Prm.Snd0Table(2 * SndIx) = SndTable(0, SndIx, 0)
                CnfgSnd01Prm.Snd0Table(2 * SndIx + 1) = SndTable(0, SndIx, 1)
            Next SndIx

            ' These calls come before the copies. The loops below write only as many bytes as the
            ' new text has, so every later byte keeps whatever FlushToChr left in the buffer.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            ' Store Converted String in Sounder0 Name String buffer //
            SndNameStrgIxMax = AlrmStrgChrAry.Length - 1
            ' Copies from index 0 for the length of StrToChr's result. Empty text gives an upper
            ' bound of -1, so nothing is written. Text longer than Snd0NameStr raises
            ' IndexOutOfRangeException, which also skips both alarm strings.
            For AlrmStrgByteIx = 0 To SndNameStrgIxMax Step 1
                CnfgSnd01Prm.Snd0NameStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            ' Store Converted String in Sounder0 Low Alarm String buffer //
            LoAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            ' An overlong low-alarm text stops here and skips only the high-alarm string, since
            ' the name is already written.
            For AlrmStrgByteIx = 0 To LoAlrmStrIxMax Step 1
                CnfgSnd01Prm.Snd0LowAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            ' Store Converted String in Sounder0 High Alarm String buffer //
            HiAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            ' This is the last copy, so overrunning this buffer leaves every other field of
            ' sounder 1 already written.
            For AlrmStrgByteIx = 0 To HiAlrmStrIxMax Step 1
                CnfgSnd01Prm.Snd0HighAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx

        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageSnd1Config() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sounder 2's page fills the Snd1 fields of the same CnfgSnd01Prm structure and reads row 1 of
    ''' SndTable, with the same sequence, scaling and failure rules as GetPageSnd1Config. The two
    ''' methods write disjoint fields of that structure.
    ''' </summary>
    Private Sub GetPageSnd2Config()

        Try
            Dim SndIx As Integer
            Dim ParsSndPars As SndTypDataPars
            Dim AlrmStrgChrAry As Byte()
            Dim AlrmStrgByteIx As Integer
            Dim SndNameStrgIxMax As Integer
            Dim LoAlrmStrIxMax As Integer
            Dim HiAlrmStrIxMax As Integer

            ' Fill values to CnfgSnd01Prm structure //
            ParsSndPars.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex

            ParsSndPars.UnUsed = 0
            ParsSndPars.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            ParsSndPars.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            ParsSndPars.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
            ' Low Alarm Enabled / Disabled ? //
            If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                ParsSndPars.LoAlrm = 1
                ' Same tenths scaling; for example, 4.5 is stored as 45.
                CnfgSnd01Prm.Snd1LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd2.Value * 10)
            Else
                ParsSndPars.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            ' Low Warning Enabled / Disabled ? //
            If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                ParsSndPars.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = CShort(NumUpDwn_LowWarn_Snd2.Value * 10)
            Else
                ParsSndPars.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            ' High Alarm Enabled / Disabled ? //
            If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                ParsSndPars.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd2.Value * 10)
            Else
                ParsSndPars.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            ' High Warning Enabled / Disabled ? //
            If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                ParsSndPars.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = CShort(NumUpDwn_HighWarn_Snd2.Value * 10)
            Else
                ParsSndPars.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If
            ' Parse the sounder type structure variable's each member Value and store into CnfgSnd01Prm.Snd1TypParam //
            CnfgSnd01Prm.Snd1TypParam = RevParseSndData(ParsSndPars)

            ' Fill Sound Table's ON-State and OFF-State Values //
            For SndIx = 0 To 15 Step 1
                ' Row 1 of SndTable is interleaved into Snd1Table, ON at even and OFF at odd
                ' entries; step 15 fills entries 30 and 31.
                CnfgSnd01Prm.Snd1Table(2 * SndIx) = SndTable(1, SndIx, 0)
                CnfgSnd01Prm.Snd1Table(2 * SndIx + 1) = SndTable(1, SndIx, 1)
            Next SndIx

            ' The buffers are prepared before the copies, because the copies below only overwrite
            ' the first bytes.
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            ' Store Converted String in Sounder1 Name String buffer //
            SndNameStrgIxMax = AlrmStrgChrAry.Length - 1
            ' An empty name writes nothing. An overlong name throws and skips both alarm texts of
            ' sounder 2.
            For AlrmStrgByteIx = 0 To SndNameStrgIxMax Step 1
                CnfgSnd01Prm.Snd1NameStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            ' Store Converted String in Sounder1 Low Alarm String buffer //
            LoAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            For AlrmStrgByteIx = 0 To LoAlrmStrIxMax Step 1
                CnfgSnd01Prm.Snd1LowAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            ' Store Converted String in Sounder1 High Alarm String buffer //
            HiAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            For AlrmStrgByteIx = 0 To HiAlrmStrIxMax Step 1
                CnfgSnd01Prm.Snd1HighAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx

        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageSnd2Config() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sounder 3's page fills the Snd2 fields of CnfgSnd23Prm and reads row 2 of SndTable, so page
    ''' 3 maps to index 2 in both the field names and the table. Steps and rules match
    ''' GetPageSnd1Config.
    ''' </summary>
    Private Sub GetPageSnd3Config()

        Try
            Dim SndIx As Integer
            Dim ParsSndPars As SndTypDataPars
            Dim AlrmStrgChrAry As Byte()
            Dim AlrmStrgByteIx As Integer
            Dim SndNameStrgIxMax As Integer
            Dim LoAlrmStrIxMax As Integer
            Dim HiAlrmStrIxMax As Integer

            ' Fill values to CnfgSnd23Prm structure //
            ParsSndPars.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex

            ParsSndPars.UnUsed = 0
            ParsSndPars.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            ParsSndPars.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            ParsSndPars.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
            ' Low Alarm Enabled / Disabled ? //
            If (ChckBx_LowAlrmEnb_Snd3.Checked = True) Then
                ParsSndPars.LoAlrm = 1
                ' Stored in tenths; for example, -2.5 becomes -25. A value whose tenths fall
                ' outside the Short range throws before anything else on the page is read.
                CnfgSnd23Prm.Snd2LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd3.Value * 10)
            Else
                ParsSndPars.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            ' Low Warning Enabled / Disabled ? //
            If (ChckBx_LowWarnEnb_Snd3.Checked = True) Then
                ParsSndPars.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = CShort(NumUpDwn_LowWarn_Snd3.Value * 10)
            Else
                ParsSndPars.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            ' High Alarm Enabled / Disabled ? //
            If (ChckBx_HighAlrmEnb_Snd3.Checked = True) Then
                ParsSndPars.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd3.Value * 10)
            Else
                ParsSndPars.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            ' High Warning Enabled / Disabled ? //
            If (ChckBx_HighWarnEnb_Snd3.Checked = True) Then
                ParsSndPars.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = CShort(NumUpDwn_HighWarn_Snd3.Value * 10)
            Else
                ParsSndPars.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If
            ' Parse the sounder type structure variable's each member Value and store into CnfgSnd23Prm.Snd2TypParam //
            CnfgSnd23Prm.Snd2TypParam = RevParseSndData(ParsSndPars)
            ' Fill Sound Table's ON-State and OFF-State Values //
            For SndIx = 0 To 15 Step 1
                ' Row 2 of SndTable goes to Snd2Table with ON at 2*SndIx and OFF at 2*SndIx+1.
                CnfgSnd23Prm.Snd2Table(2 * SndIx) = SndTable(2, SndIx, 0)
                CnfgSnd23Prm.Snd2Table(2 * SndIx + 1) = SndTable(2, SndIx, 1)
            Next SndIx

            ' Runs before the copies so that bytes past the end of the new, shorter text are
            ' whatever this call leaves.
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            ' Store Converted String in Sounder2 Name String buffer //
            SndNameStrgIxMax = AlrmStrgChrAry.Length - 1
            ' Copy length follows the text, not the buffer, so text longer than Snd2NameStr throws
            ' and the alarm texts are skipped.
            For AlrmStrgByteIx = 0 To SndNameStrgIxMax Step 1
                CnfgSnd23Prm.Snd2NameStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            ' Store Converted String in Sounder2 Low Alarm String buffer //
            LoAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            For AlrmStrgByteIx = 0 To LoAlrmStrIxMax Step 1
                CnfgSnd23Prm.Snd2LowAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            ' Store Converted String in Sounder2 High Alarm String buffer //
            HiAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            For AlrmStrgByteIx = 0 To HiAlrmStrIxMax Step 1
                CnfgSnd23Prm.Snd2HighAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx

        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageSnd3Config() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sounder 4's page fills the Snd3 fields of CnfgSnd23Prm and reads row 3 of SndTable. Together
    ''' with GetPageSnd3Config, it makes up all four sounders' fields in that structure. Steps and
    ''' rules match GetPageSnd1Config.
    ''' </summary>
    Private Sub GetPageSnd4Config()

        Try
            Dim SndIx As Integer
            Dim ParsSndPars As SndTypDataPars
            Dim AlrmStrgChrAry As Byte()
            Dim AlrmStrgByteIx As Integer
            Dim SndNameStrgIxMax As Integer
            Dim LoAlrmStrIxMax As Integer
            Dim HiAlrmStrIxMax As Integer

            ' Fill values to CnfgSnd23Prm structure //
            ParsSndPars.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex

            ParsSndPars.UnUsed = 0
            ParsSndPars.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
            ParsSndPars.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
            ParsSndPars.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex
            ' Low Alarm Enabled / Disabled ? //
            If (ChckBx_LowAlrmEnb_Snd4.Checked = True) Then
                ParsSndPars.LoAlrm = 1
                ' Tenths again; for example, 100.0 becomes 1000. The flag set just above is what
                ' marks the limit as active.
                CnfgSnd23Prm.Snd3LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd4.Value * 10)
            Else
                ParsSndPars.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If
            ' Low Warning Enabled / Disabled ? //
            If (ChckBx_LowWarnEnb_Snd4.Checked = True) Then
                ParsSndPars.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = CShort(NumUpDwn_LowWarn_Snd4.Value * 10)
            Else
                ParsSndPars.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If
            ' High Alarm Enabled / Disabled ? //
            If (ChckBx_HighAlrmEnb_Snd4.Checked = True) Then
                ParsSndPars.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd4.Value * 10)
            Else
                ParsSndPars.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If
            ' High Warning Enabled / Disabled ? //
            If (ChckBx_HighWarnEnb_Snd4.Checked = True) Then
                ParsSndPars.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = CShort(NumUpDwn_HighWarn_Snd4.Value * 10)
            Else
                ParsSndPars.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If
            ' Parse the sounder type structure variable's each member Value and store into CnfgSnd23Prm.Snd3TypParam //
            CnfgSnd23Prm.Snd3TypParam = RevParseSndData(ParsSndPars)
            ' Fill Sound Table's ON-State and OFF-State Values //
            For SndIx = 0 To 15 Step 1
                ' Row 3 of SndTable is interleaved into Snd3Table; step 0 fills entries 0 and 1.
                CnfgSnd23Prm.Snd3Table(2 * SndIx) = SndTable(3, SndIx, 0)
                CnfgSnd23Prm.Snd3Table(2 * SndIx + 1) = SndTable(3, SndIx, 1)
            Next SndIx

            ' Must come before the copy loops, which write only the length of each new text.
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)

            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_SndName_Snd4.Text)
            ' Store Converted String in Sounder3 Name String buffer //
            SndNameStrgIxMax = AlrmStrgChrAry.Length - 1
            ' An empty text leaves the buffer as FlushToChr left it. An overlong one throws, and
            ' the alarm texts that follow are skipped.
            For AlrmStrgByteIx = 0 To SndNameStrgIxMax Step 1
                CnfgSnd23Prm.Snd3NameStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
            ' Store Converted String in Sounder3 Low Alarm String buffer //
            LoAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            For AlrmStrgByteIx = 0 To LoAlrmStrIxMax Step 1
                CnfgSnd23Prm.Snd3LowAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx
            ' Convert String to Byte Array //
            AlrmStrgChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
            ' Store Converted String in Sounder3 High Alarm String buffer //
            HiAlrmStrIxMax = AlrmStrgChrAry.Length - 1
            ' This is the final copy of sounder 4; an overrun here affects only the high-alarm
            ' text.
            For AlrmStrgByteIx = 0 To HiAlrmStrIxMax Step 1
                CnfgSnd23Prm.Snd3HighAlrmStr(AlrmStrgByteIx) = AlrmStrgChrAry(AlrmStrgByteIx)
            Next AlrmStrgByteIx

        Catch Exp As Exception
            If (False) Then
                MsgBox("GetPageSnd4Config() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Unpacks a 16-bit input word from the lowest bit upward: bits 0-6 InpFunc, bit 7 LatchTyp,
    ''' bits 8-9 AlarmTyp, bits 10-11 SmplTyp, bit 12 ContcTyp, bit 13 SwtchTyp and bits 14-15
    ''' InpDly. Each field is masked to its width, and then ValTmp is shifted right by that width so
    ''' the next field sits at bit 0.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars

        Dim StrctrVar As INDataPars

        Try
            Dim ValTmp As UInt16 = Val

            ' For example, &H4A85 gives InpFunc 5 and LatchTyp 1 from the low byte &H85. The high
            ' byte &H4A then gives AlarmTyp 2, SmplTyp 2, ContcTyp 0, SwtchTyp 0 and InpDly 1.
            StrctrVar.InpFunc = CUShort(ValTmp And &H7F)
            ValTmp = ValTmp >> 7
            StrctrVar.LatchTyp = CUShort(ValTmp And &H1)
            ValTmp = ValTmp >> 1
            StrctrVar.AlarmTyp = CUShort(ValTmp And &H3)
            ValTmp = ValTmp >> 2
            StrctrVar.SmplTyp = CUShort(ValTmp And &H3)
            ValTmp = ValTmp >> 2
            StrctrVar.ContcTyp = CUShort(ValTmp And &H1)
            ValTmp = ValTmp >> 1
            StrctrVar.SwtchTyp = CUShort(ValTmp And &H1)
            ValTmp = ValTmp >> 1
            StrctrVar.InpDly = CUShort(ValTmp And &H3)
            ParseInputData = StrctrVar

        Catch Exp As Exception
            If (False) Then
                MsgBox("ParseInputData() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' If an exception escapes, every field is reset to 0, so the caller receives a zeroed
            ' structure rather than one with only some fields set.
            StrctrVar.InpFunc = 0
            StrctrVar.LatchTyp = 0
            StrctrVar.AlarmTyp = 0
            StrctrVar.SmplTyp = 0
            StrctrVar.ContcTyp = 0
            StrctrVar.SwtchTyp = 0
            StrctrVar.InpDly = 0
            ParseInputData = StrctrVar
        End Try

    End Function

    ''' <summary>
    ''' Packs the INDataPars fields into a word using the bit positions ParseInputData reads, so
    ''' unpacking and repacking gives the same word. For example, InpFunc 5, LatchTyp 1, AlarmTyp 2,
    ''' SmplTyp 2, InpDly 1 and the rest 0 give 5 + &amp;H80 + &amp;H200 + &amp;H800 + &amp;H4000 =
    ''' &amp;H4A85.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16

        Try
            Dim Val As UInt16 = 0

            ' Each field is shifted into place and masked to its own range before adding. The
            ' ranges do not overlap, so each addition acts as a bitwise Or and the sum never
            ' exceeds &HFFFF. A field wider than its range loses its upper bits; for example,
            ' InpFunc 130 (&H82) is stored as 2.
            Val = CUShort(Strctr.InpFunc And &H7F)
            Val = CUShort(Val + ((Strctr.LatchTyp << 7) And &H80))
            Val = CUShort(Val + ((Strctr.AlarmTyp << 8) And &H300))
            Val = CUShort(Val + ((Strctr.SmplTyp << 10) And &HC00))
            Val = CUShort(Val + ((Strctr.ContcTyp << 12) And &H1000))
            Val = CUShort(Val + ((Strctr.SwtchTyp << 13) And &H2000))
            Val = CUShort(Val + ((Strctr.InpDly << 14) And &HC000))
            RevParseInputData = Val

        Catch Exp As Exception
            If (False) Then
                MsgBox("RevParseInputData() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On an exception the result is 0 rather than a partly built word.
            RevParseInputData = 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks a 16-bit sounder word: bits 0-3 SndTyp, bits 4-6 UnUsed, bit 7 AlarmLvl, bits 8-9
    ''' AlarmHnd, bits 10-11 AlarmOpn, then one bit each for LoAlrm (12), LoWarn (13), HiAlrm (14)
    ''' and HiWarn (15). The last four are the flags the sounder pages set from their enable
    ''' checkboxes.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars

        Dim StrctrVar As SndTypDataPars

        Try
            Dim ValTmp As UInt16 = Val
            ' For example, &H9283 gives SndTyp 3, UnUsed 0, AlarmLvl 1, AlarmHnd 2, AlarmOpn 0,
            ' LoAlrm 1, LoWarn 0, HiAlrm 0 and HiWarn 1.
            StrctrVar.SndTyp = CUShort(ValTmp And &HF)
            ValTmp = CUShort(ValTmp >> 4)
            StrctrVar.UnUsed = CUShort(ValTmp And &H7)
            ValTmp = CUShort(ValTmp >> 3)
            StrctrVar.AlarmLvl = CUShort(ValTmp And &H1)
            ValTmp = CUShort(ValTmp >> 1)
            StrctrVar.AlarmHnd = CUShort(ValTmp And &H3)
            ValTmp = CUShort(ValTmp >> 2)
            StrctrVar.AlarmOpn = CUShort(ValTmp And &H3)
            ValTmp = CUShort(ValTmp >> 2)
            StrctrVar.LoAlrm = CUShort(ValTmp And &H1)
            ValTmp = CUShort(ValTmp >> 1)
            StrctrVar.LoWarn = CUShort(ValTmp And &H1)
            ValTmp = CUShort(ValTmp >> 1)
            StrctrVar.HiAlrm = CUShort(ValTmp And &H1)
            ValTmp = CUShort(ValTmp >> 1)
            StrctrVar.HiWarn = CUShort(ValTmp And &H1)
            ParseSndData = StrctrVar

        Catch Exp As Exception
            If (False) Then
                MsgBox("ParseSndData() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any exception yields an all-zero structure, which reads as every limit and warning
            ' flag turned off.
            StrctrVar.SndTyp = 0
            StrctrVar.UnUsed = 0
            StrctrVar.AlarmLvl = 0
            StrctrVar.AlarmHnd = 0
            StrctrVar.AlarmOpn = 0
            StrctrVar.LoAlrm = 0
            StrctrVar.LoWarn = 0
            StrctrVar.HiAlrm = 0
            StrctrVar.HiWarn = 0
            ParseSndData = StrctrVar
        End Try

    End Function

#End Region

End Class
End Namespace
