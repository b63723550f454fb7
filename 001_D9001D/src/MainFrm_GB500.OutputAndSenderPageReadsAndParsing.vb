' Copies settings from the form's controls into the shared configuration structures CnfgIOPrm,
' CnfgSnd01Prm and CnfgSnd23Prm, and packs or unpacks the 16-bit words that hold sender and input
' settings as bit fields. The output readers store combo box indices in fixed DigOUTParam slots,
' while each sender reader builds its type word with RevParseSndData and stores scaled limits, one
' slice of SndTable and three text buffers. The text buffers are always flushed to spaces with
' FlushToChr before StrToChr's bytes are copied over them from index 0. Every method catches all
' exceptions, so a failure partway through leaves the writes made before it in place and skips the
' rest without any sign to the caller.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

#Region "Copy project function"

    ''' <summary>
    ''' Stores the selected indices of the four standard output combo boxes in DigOUTParam slots 0
    ''' to 3; slots 4 to 7 are written by neither reader in this file. A combo with no selection has
    ''' SelectedIndex -1, which is stored as is or, if the slot type cannot hold it, raises an
    ''' exception that the empty Catch swallows, leaving the later slots unchanged.
    ''' </summary>
    Private Sub GetPageStdOutConfig()
        Try
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills DigOUTParam slots 8 to 39, thirty-two slots in blocks of eight, from the extension
    ''' output combos. The mapping is positional and the control numbers do not follow the slot
    ''' numbers, so moving a control means editing its exact line here.
    ''' </summary>
    Private Sub GetPageExtOutConfig()
        Try
            CnfgIOPrm.DigOUTParam(8) = CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex
            CnfgIOPrm.DigOUTParam(9) = CmbBx_Cnfg_Fnc_DigOUT8.SelectedIndex
            CnfgIOPrm.DigOUTParam(10) = CmbBx_Cnfg_Fnc_DigOUT9.SelectedIndex
            CnfgIOPrm.DigOUTParam(11) = CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex
            CnfgIOPrm.DigOUTParam(12) = CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex
            CnfgIOPrm.DigOUTParam(13) = CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex
            CnfgIOPrm.DigOUTParam(14) = CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex
            CnfgIOPrm.DigOUTParam(15) = CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex

            ' DigOUT37 takes slot 16, so DigOUT15 to DigOUT21 land one place later, in slots 17 to
            ' 23.
            CnfgIOPrm.DigOUTParam(16) = CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex
            CnfgIOPrm.DigOUTParam(17) = CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex
            CnfgIOPrm.DigOUTParam(18) = CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex
            CnfgIOPrm.DigOUTParam(19) = CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex
            CnfgIOPrm.DigOUTParam(20) = CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex
            CnfgIOPrm.DigOUTParam(21) = CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex
            CnfgIOPrm.DigOUTParam(22) = CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex
            CnfgIOPrm.DigOUTParam(23) = CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex

            CnfgIOPrm.DigOUTParam(24) = CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex
            ' DigOUT38 takes slot 25, which moves DigOUT23 to DigOUT28 into slots 26 to 31.
            CnfgIOPrm.DigOUTParam(25) = CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex
            CnfgIOPrm.DigOUTParam(26) = CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex
            CnfgIOPrm.DigOUTParam(27) = CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex
            CnfgIOPrm.DigOUTParam(28) = CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex
            CnfgIOPrm.DigOUTParam(29) = CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex
            CnfgIOPrm.DigOUTParam(30) = CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex
            CnfgIOPrm.DigOUTParam(31) = CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex

            ' The last block maps DigOUT29 to DigOUT36 straight onto slots 32 to 39.
            CnfgIOPrm.DigOUTParam(32) = CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex
            CnfgIOPrm.DigOUTParam(33) = CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex
            CnfgIOPrm.DigOUTParam(34) = CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex
            CnfgIOPrm.DigOUTParam(35) = CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex
            CnfgIOPrm.DigOUTParam(36) = CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex
            CnfgIOPrm.DigOUTParam(37) = CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex
            CnfgIOPrm.DigOUTParam(38) = CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex
            CnfgIOPrm.DigOUTParam(39) = CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads sender 1's page into the Snd0 fields of CnfgSnd01Prm. Bit fields go into a local
    ''' SndTypDataPars, the four enable checkboxes set their bits and limits, the structure is
    ''' packed into Snd0TypParam, then the table slice and the three text buffers are copied.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Dim FrchLoopCnt As Integer
        Dim PrsdBitLvl As UShort
        Dim UnTypDataStrct As SndTypDataPars
        Dim LCDSplitChr() As Byte

        Dim UpprThnLoopLmt As Integer
        Dim LwrThnLoopLmt As Integer
        Dim BitChckRslt As Boolean

        Try
            ' Only the low four bits of SndTyp survive packing, so an index of 16 would be stored
            ' as 0.
            UnTypDataStrct.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            UnTypDataStrct.UnUsed = 0

            ' AlarmLvl has one bit in the packed word and AlarmHnd and AlarmOpn two bits each, so
            ' indices above 1 or 3 lose their high bits.
            UnTypDataStrct.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            UnTypDataStrct.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            UnTypDataStrct.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

            'Now Extract LowAlrm_Enble
            BitChckRslt = ChckBx_LowAlrmEnb_Snd1.Checked
            ' Limits are stored in tenths as Int16: 12.5 becomes 125. Convert.ToInt16 rounds a
            ' half to the even value, so 12.25 gives 122, and anything beyond 3276.7 in size
            ' overflows; that exception skips the rest of the method.
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.LoAlrm = 1
                CnfgSnd01Prm.Snd0LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd1.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.LoAlrm = 0
                ' A disabled limit is zeroed, so a cleared bit never leaves an old limit behind.
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If

            'Now Extract LowWarn_Enble
            BitChckRslt = ChckBx_LowWarnEnb_Snd1.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd1.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If

            'Now Extract HighAlrm_Enble
            BitChckRslt = ChckBx_HighAlrmEnb_Snd1.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd1.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If

            'Now Extract HighWarn_Enble
            BitChckRslt = ChckBx_HighWarnEnb_Snd1.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd1.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If

            ' With the slots set by the masks in RevParseSndData, SndTyp 2, AlarmHnd 1, LoAlrm 1
            ' and HiAlrm 1 pack to 0x5102, the same word ParseSndData splits back into those
            ' fields.
            PrsdBitLvl = RevParseSndData(UnTypDataStrct)
            CnfgSnd01Prm.Snd0TypParam = PrsdBitLvl

            ' Flattens the 16 rows by 2 columns of sender slice 0 of SndTable into 32 slots: row
            ' n, column 0 goes to 2n and column 1 to 2n+1, so row 5 fills slots 10 and 11.
            For FrchLoopCnt = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * FrchLoopCnt) = SndTable(0, FrchLoopCnt, 0)
                CnfgSnd01Prm.Snd0Table(2 * FrchLoopCnt + 1) = SndTable(0, FrchLoopCnt, 1)
            Next

            'Now Extract the SndName
            'Fill it with SpaceCharacters
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, Chr(&H20))
            ' All three buffers are flushed to spaces before any text is copied, so a name shorter
            ' than its buffer ends in spaces rather than characters left from an earlier value.
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, Chr(&H20))
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, Chr(&H20))

            ' Copies the name bytes from index 0. Empty text gives an empty array and the buffer
            ' stays all spaces; text longer than the buffer throws an index exception, which
            ' leaves the alarm texts as spaces.
            LCDSplitChr = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd01Prm.Snd0NameStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next


            ''Now Extract the LowAlrmStr
            LCDSplitChr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            ' The low alarm text is copied the same way, overwriting the spaces from index 0.
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd01Prm.Snd0LowAlrmStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next

            ''Now Extract the HighAlrmStr
            LCDSplitChr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            ' The high alarm text is copied last, so it is the only buffer left untouched by a
            ' failure in the two copies before it.
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd01Prm.Snd0HighAlrmStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetPageSnd1Config, reading the Snd2 controls into the Snd1 fields of
    ''' CnfgSnd01Prm and taking slice 1 of SndTable.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Dim FrchLoopCnt As Integer
        Dim PrsdBitLvl As UShort
        Dim UnTypDataStrct As SndTypDataPars
        Dim LCDSplitChr() As Byte

        Dim UpprThnLoopLmt As Integer
        Dim LwrThnLoopLmt As Integer
        Dim BitChckRslt As Boolean

        Try
            UnTypDataStrct.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            UnTypDataStrct.UnUsed = 0

            UnTypDataStrct.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            UnTypDataStrct.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            UnTypDataStrct.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            'Now Extract LowAlrm_Enble
            BitChckRslt = ChckBx_LowAlrmEnb_Snd2.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.LoAlrm = 1
                ' Stored in tenths, with the same rounding and Int16 range as sender 1.
                CnfgSnd01Prm.Snd1LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd2.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If

            'Now Extract LowWarn_Enble
            BitChckRslt = ChckBx_LowWarnEnb_Snd2.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd2.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If

            'Now Extract HighAlrm_Enble
            BitChckRslt = ChckBx_HighAlrmEnb_Snd2.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd2.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If

            'Now Extract HighWarn_Enble
            BitChckRslt = ChckBx_HighWarnEnb_Snd2.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd2.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            PrsdBitLvl = RevParseSndData(UnTypDataStrct)
            CnfgSnd01Prm.Snd1TypParam = PrsdBitLvl

            ' Slice 1 of SndTable holds this sender's 16 rows of two values.
            For FrchLoopCnt = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * FrchLoopCnt) = SndTable(1, FrchLoopCnt, 0)
                CnfgSnd01Prm.Snd1Table(2 * FrchLoopCnt + 1) = SndTable(1, FrchLoopCnt, 1)
            Next

            'Now Extract the SndName
            'Fill it with SpaceCharacters
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, Chr(&H20))
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, Chr(&H20))
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, Chr(&H20))

            LCDSplitChr = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd01Prm.Snd1NameStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next


            ''Now Extract the LowAlrmStr
            LCDSplitChr = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd01Prm.Snd1LowAlrmStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next

            ''Now Extract the HighAlrmStr
            LCDSplitChr = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd01Prm.Snd1HighAlrmStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same steps again, reading the Snd3 controls into the Snd2 fields of CnfgSnd23Prm and taking
    ''' slice 2 of SndTable.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Dim FrchLoopCnt As Integer
        Dim PrsdBitLvl As UShort
        Dim UnTypDataStrct As SndTypDataPars
        Dim LCDSplitChr() As Byte

        Dim UpprThnLoopLmt As Integer
        Dim LwrThnLoopLmt As Integer
        Dim BitChckRslt As Boolean

        Try
            UnTypDataStrct.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            UnTypDataStrct.UnUsed = 0

            UnTypDataStrct.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            UnTypDataStrct.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            UnTypDataStrct.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex

            'Now Extract LowAlrm_Enble
            BitChckRslt = ChckBx_LowAlrmEnb_Snd3.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd3.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If

            'Now Extract LowWarn_Enble
            BitChckRslt = ChckBx_LowWarnEnb_Snd3.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd3.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If

            'Now Extract HighAlrm_Enble
            BitChckRslt = ChckBx_HighAlrmEnb_Snd3.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd3.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If

            'Now Extract HighWarn_Enble
            BitChckRslt = ChckBx_HighWarnEnb_Snd3.Checked
            If BitChckRslt = True Then 'Set Bit Level
                UnTypDataStrct.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd3.Value * 10)
            Else 'Reset Bit Level
                UnTypDataStrct.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            PrsdBitLvl = RevParseSndData(UnTypDataStrct)
            CnfgSnd23Prm.Snd2TypParam = PrsdBitLvl

            ' Slice 2 of SndTable, flattened row by row into Snd2Table.
            For FrchLoopCnt = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * FrchLoopCnt) = SndTable(2, FrchLoopCnt, 0)
                CnfgSnd23Prm.Snd2Table(2 * FrchLoopCnt + 1) = SndTable(2, FrchLoopCnt, 1)
            Next

            'Now Extract the SndName
            'Fill it with SpaceCharacters
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, Chr(&H20))
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, Chr(&H20))
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, Chr(&H20))

            LCDSplitChr = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd23Prm.Snd2NameStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next


            ''Now Extract the LowAlrmStr
            LCDSplitChr = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd23Prm.Snd2LowAlrmStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next

            ''Now Extract the HighAlrmStr
            LCDSplitChr = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            LwrThnLoopLmt = 0 : UpprThnLoopLmt = (LCDSplitChr.Length - 1)
            For FrchLoopCnt = LwrThnLoopLmt To UpprThnLoopLmt
                CnfgSnd23Prm.Snd2HighAlrmStr(FrchLoopCnt) = LCDSplitChr(FrchLoopCnt)
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Splits an input word into fields from the low bit up: bits 0-6 InpFunc, 7 LatchTyp, 8-9
    ''' AlarmTyp, 10-11 SmplTyp, 12 ContcTyp, 13 SwtchTyp, 14-15 InpDly. For 0x8485 it gives InpFunc
    ''' 5, LatchTyp 1, AlarmTyp 0, SmplTyp 1, ContcTyp 0, SwtchTyp 0 and InpDly 2.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UShort) As INDataPars

        Dim LcVal As UShort
        Dim UnPrsdVal As INDataPars

        Try
            LcVal = Val
            ' Each step masks the field at the bottom of LcVal and then shifts it off, so every
            ' mask width must match the following shift or all later fields shift out of place.
            UnPrsdVal.InpFunc = LcVal And &H7F
            LcVal = LcVal >> 7
            UnPrsdVal.LatchTyp = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.AlarmTyp = LcVal And &H3
            LcVal = LcVal >> 2
            UnPrsdVal.SmplTyp = LcVal And &H3
            LcVal = LcVal >> 2
            UnPrsdVal.ContcTyp = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.SwtchTyp = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.InpDly = LcVal And &H3

            Return UnPrsdVal

        Catch ex As Exception
            ' On any exception the caller gets a structure with every field zero.
            UnPrsdVal.InpFunc = 0
            UnPrsdVal.LatchTyp = 0
            UnPrsdVal.AlarmTyp = 0
            UnPrsdVal.SmplTyp = 0
            UnPrsdVal.ContcTyp = 0
            UnPrsdVal.SwtchTyp = 0
            UnPrsdVal.InpDly = 0

            Return UnPrsdVal

        End Try

    End Function

    ''' <summary>
    ''' Packs the INDataPars fields back into one word in the layout ParseInputData reads. Each
    ''' shifted field is masked to its own slot, so the slots never overlap and the additions act as
    ''' a bitwise Or.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort

        'Parse the Data and return it to Parent Function
        Dim UnPrsdVal As UShort
        Dim UnStrctVal As INDataPars

        Try
            UnPrsdVal = 0
            UnStrctVal = Strctr

            UnPrsdVal = Strctr.InpFunc And &H7F
            UnPrsdVal = UnPrsdVal + ((Strctr.LatchTyp << 7) And &H80)
            UnPrsdVal = UnPrsdVal + ((Strctr.AlarmTyp << 8) And &H300)
            UnPrsdVal = UnPrsdVal + ((Strctr.SmplTyp << 10) And &HC00)
            UnPrsdVal = UnPrsdVal + ((Strctr.ContcTyp << 12) And &H1000)
            UnPrsdVal = UnPrsdVal + ((Strctr.SwtchTyp << 13) And &H2000)
            UnPrsdVal = UnPrsdVal + ((Strctr.InpDly << 14) And &HC000)

            Return UnPrsdVal

        Catch ex As Exception
            ' A failure returns 0, the same word as a structure whose fields are all zero.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Splits a sender type word: bits 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd, 10-11
    ''' AlarmOpn, then one bit each for LoAlrm, LoWarn, HiAlrm and HiWarn at 12 to 15. 0x5102 gives
    ''' SndTyp 2, AlarmHnd 1, LoAlrm 1, HiAlrm 1 and zero in all others.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars

        Dim LcVal As UShort
        Dim UnPrsdVal As SndTypDataPars

        Try
            LcVal = Val
            UnPrsdVal.SndTyp = LcVal And &HF
            LcVal = LcVal >> 4
            UnPrsdVal.UnUsed = LcVal And &H7
            LcVal = LcVal >> 3
            UnPrsdVal.AlarmLvl = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.AlarmHnd = LcVal And &H3
            LcVal = LcVal >> 2
            UnPrsdVal.AlarmOpn = LcVal And &H3
            LcVal = LcVal >> 2
            UnPrsdVal.LoAlrm = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.LoWarn = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.HiAlrm = LcVal And &H1
            LcVal = LcVal >> 1
            UnPrsdVal.HiWarn = LcVal And &H1

            Return UnPrsdVal

        Catch ex As Exception
            ' A failure returns a structure with every field zero.
            UnPrsdVal.SndTyp = 0
            UnPrsdVal.UnUsed = 0
            UnPrsdVal.AlarmLvl = 0
            UnPrsdVal.AlarmHnd = 0
            UnPrsdVal.AlarmOpn = 0
            UnPrsdVal.LoAlrm = 0
            UnPrsdVal.LoWarn = 0
            UnPrsdVal.HiAlrm = 0
            UnPrsdVal.HiWarn = 0

            Return UnPrsdVal

        End Try

    End Function

    ''' <summary>
    ''' Inverse of ParseSndData; the sender readers pass UnUsed as 0, so bits 4-6 come out clear.
    ''' The masks keep each field inside its own slot, so adding the parts gives the same word as
    ''' Or-ing them.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort

        'Parse the Data and return it to Parent Function
        Dim UnPrsdVal As UShort
        Dim UnStrctVal As SndTypDataPars

        Try
            UnPrsdVal = 0
            UnStrctVal = Strctr

            UnPrsdVal = Strctr.SndTyp And &HF
            UnPrsdVal = UnPrsdVal + ((Strctr.UnUsed << 4) And &H70)
            UnPrsdVal = UnPrsdVal + ((Strctr.AlarmLvl << 7) And &H80)
            UnPrsdVal = UnPrsdVal + ((Strctr.AlarmHnd << 8) And &H300)
            UnPrsdVal = UnPrsdVal + ((Strctr.AlarmOpn << 10) And &HC00)
            UnPrsdVal = UnPrsdVal + ((Strctr.LoAlrm << 12) And &H1000)
            UnPrsdVal = UnPrsdVal + ((Strctr.LoWarn << 13) And &H2000)
            UnPrsdVal = UnPrsdVal + ((Strctr.HiAlrm << 14) And &H4000)
            UnPrsdVal = UnPrsdVal + ((Strctr.HiWarn << 15) And &H8000)

            Return UnPrsdVal

        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Builds a string by turning each byte into one character with Chr, in array order; an empty
    ''' array gives an empty string, and any exception also gives an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

        Dim LcLoopCnt As Integer
        Dim LcTestStr As String

        Try
            LcTestStr = ""
            For LcLoopCnt = 0 To (ChrBuf.Length - 1)
                LcTestStr = LcTestStr & Chr(ChrBuf(LcLoopCnt))
            Next

            Return LcTestStr

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns one byte per character, with the array as long as the string. Mid counts from 1,
    ''' hence the loop from 1 and the write at LcLoopCnt - 1; an empty string gives an empty array.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()

        Dim LcLoopCnt As Integer
        Dim TmpChr As Byte
        Dim ShftChrBuf() As Byte

        Try
            ReDim ShftChrBuf(LcdStr.Length - 1)
            For LcLoopCnt = 1 To (LcdStr.Length)
                TmpChr = CType(Asc(Mid(LcdStr, LcLoopCnt, 1)), Byte)
                ShftChrBuf(LcLoopCnt - 1) = TmpChr
            Next

            Return ShftChrBuf

        Catch ex As Exception
            ' A character whose Asc code is above 255 makes the Byte conversion overflow, and this
            ' path then returns a zero-filled buffer of the same length, which the sender readers
            ' copy over the spaces.
            ReDim ShftChrBuf(LcdStr.Length - 1)
            Return ShftChrBuf
        End Try

    End Function

    ''' <summary>
    ''' Sets every element of the buffer, in place, to the code of FlsChr; the sender readers pass a
    ''' space. An exception, such as a buffer that is Nothing, is swallowed and leaves the buffer as
    ''' it was.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)

        Dim LcLoopCnt As Integer

        Try
            For LcLoopCnt = 0 To (ChrBuf.Length - 1)
                ChrBuf(LcLoopCnt) = Asc(FlsChr)
            Next

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
End Namespace
