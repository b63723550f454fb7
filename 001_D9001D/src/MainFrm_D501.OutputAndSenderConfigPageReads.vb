' Copies settings from the configuration page controls into the shared parameter structures
' CnfgIOPrm, CnfgSnd01Prm and CnfgSnd23Prm, and supplies helpers that pack and unpack 16-bit
' bit-field words and convert between strings and byte buffers. The output readers store each
' combo box's selected index as the code for one output or LED slot. Each sender reader builds a
' SndTypDataPars from combo boxes and check boxes, packs it with RevParseSndData, scales the
' enabled limits by ten, copies a 16-row table from SndTable, then blank-fills the text buffers
' with FlushToChr and overwrites them with StrToChr results. Every method catches its own
' exceptions without rethrowing, so a failure partway leaves earlier fields updated and later ones
' at their previous values.
Imports System
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Math


Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region " Config Page Functions "

    ''' <summary>
    ''' Writes the four standard output selections into DigOUTParam slots 0 to 3. An empty combo box
    ''' has SelectedIndex -1, and CUShort(-1) throws OverflowException; the catch then leaves that
    ''' slot and every later slot in this method unchanged.
    ''' </summary>
    Private Sub GetPageStdOutConfig()
        Try
            CnfgIOPrm.DigOUTParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex)
            CnfgIOPrm.DigOUTParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex)
            CnfgIOPrm.DigOUTParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex)
            CnfgIOPrm.DigOUTParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills DigOUTParam slots 8 to 39, where the slot index is the control number minus one
    ''' (DigOUT09 goes to slot 8). Slots 4 to 7 are not written by this method. As with the standard
    ''' outputs, an unselected box stops the sequence at that slot.
    ''' </summary>
    Private Sub GetPageExtOutConfig()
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
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the four LED selections, stored in LEDParam slots 0 to 3.
    ''' </summary>
    Private Sub GetPageLedOutConfig()
        Try
            CnfgIOPrm.LEDParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex)
            CnfgIOPrm.LEDParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex)
            CnfgIOPrm.LEDParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex)
            CnfgIOPrm.LEDParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads sender 1 into the Snd0 fields of CnfgSnd01Prm. The order matters only in that the flag
    ''' bits collected in SndType must be complete before RevParseSndData packs them into
    ''' Snd0TypParam.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Dim SndType As SndTypDataPars, ParseTmp As UShort
        Dim NmBuff As Byte(), IntCnt As Integer
        Dim AlrmBuff As Byte(), TmpChk As Boolean
        Try
            ' These indices are masked to their bit widths by RevParseSndData, so an index larger
            ' than its field loses its high bits; for example a SndTyp index of 17 packs as 1.
            SndType.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            SndType.UnUsed = 0
            SndType.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SndType.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SndType.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            ' Each enabled limit sets its flag bit and stores the control value times ten as
            ' Int16, so 12.3 becomes 123. Convert.ToInt16 rounds a fractional result to the
            ' nearest even integer and throws OverflowException above 32767, which the catch
            ' absorbs. A disabled limit clears its flag and stores 0.
            TmpChk = ChckBx_LowAlrmEnb_Snd1.Checked
            If TmpChk Then
                SndType.LoAlrm = 1
                CnfgSnd01Prm.Snd0LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd1.Value * 10)
            Else
                SndType.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            TmpChk = ChckBx_LowWarnEnb_Snd1.Checked
            If TmpChk Then
                SndType.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd1.Value * 10)
            Else
                SndType.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            TmpChk = ChckBx_HighAlrmEnb_Snd1.Checked
            If TmpChk Then
                SndType.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd1.Value * 10)
            Else
                SndType.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            TmpChk = ChckBx_HighWarnEnb_Snd1.Checked
            If TmpChk Then
                SndType.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd1.Value * 10)
            Else
                SndType.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If
            ' Packs the flags into one word; for example SndTyp 3, AlarmLvl 1 and only LoAlrm
            ' enabled give 3 + &H80 + &H1000 = &H1083.
            ParseTmp = RevParseSndData(SndType)
            CnfgSnd01Prm.Snd0TypParam = ParseTmp

            ' Flattens this sender's 16 rows of SndTable row-major into Snd0Table: row i column 0
            ' goes to index 2i and column 1 to 2i+1, filling indices 0 to 31.
            For IntCnt = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * IntCnt) = SndTable(0, IntCnt, 0)
                CnfgSnd01Prm.Snd0Table(2 * IntCnt + 1) = SndTable(0, IntCnt, 1)
            Next

            ' The buffers are blank-filled first because the copy loops below write only as many
            ' bytes as the new text has; without this, a shorter name would keep the tail of the
            ' previous one. Text longer than its buffer throws IndexOutOfRangeException, leaving
            ' that buffer partly written and the following buffers blank.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, CType(" ", Char))
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, CType(" ", Char))
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, CType(" ", Char))
            NmBuff = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            For IntCnt = 0 To NmBuff.Length - 1
                CnfgSnd01Prm.Snd0NameStr(IntCnt) = NmBuff(IntCnt)
            Next
            AlrmBuff = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For IntCnt = 0 To AlrmBuff.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(IntCnt) = AlrmBuff(IntCnt)
            Next
            AlrmBuff = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For IntCnt = 0 To AlrmBuff.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(IntCnt) = AlrmBuff(IntCnt)
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the sender 1 reader, but for the sender 2 controls, writing the Snd1 fields of
    ''' CnfgSnd01Prm and taking table rows from SndTable first index 1.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Dim SndType As SndTypDataPars, ParseTmp As UShort
        Dim NmBuff As Byte(), IntCnt As Integer
        Dim AlrmBuff As Byte(), TmpChk As Boolean
        Try
            SndType.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SndType.UnUsed = 0
            SndType.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndType.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndType.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
            TmpChk = ChckBx_LowAlrmEnb_Snd2.Checked
            If TmpChk Then
                SndType.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd2.Value * 10)
            Else
                SndType.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            TmpChk = ChckBx_LowWarnEnb_Snd2.Checked
            If TmpChk Then
                SndType.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd2.Value * 10)
            Else
                SndType.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            TmpChk = ChckBx_HighAlrmEnb_Snd2.Checked
            If TmpChk Then
                SndType.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd2.Value * 10)
            Else
                SndType.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            TmpChk = ChckBx_HighWarnEnb_Snd2.Checked
            If TmpChk Then
                SndType.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd2.Value * 10)
            Else
                SndType.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If
            ParseTmp = RevParseSndData(SndType)
            CnfgSnd01Prm.Snd1TypParam = ParseTmp

            For IntCnt = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * IntCnt) = SndTable(1, IntCnt, 0)
                CnfgSnd01Prm.Snd1Table(2 * IntCnt + 1) = SndTable(1, IntCnt, 1)
            Next

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, CType(" ", Char))
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, CType(" ", Char))
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, CType(" ", Char))
            NmBuff = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For IntCnt = 0 To NmBuff.Length - 1
                CnfgSnd01Prm.Snd1NameStr(IntCnt) = NmBuff(IntCnt)
            Next
            AlrmBuff = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For IntCnt = 0 To AlrmBuff.Length - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(IntCnt) = AlrmBuff(IntCnt)
            Next
            AlrmBuff = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For IntCnt = 0 To AlrmBuff.Length - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(IntCnt) = AlrmBuff(IntCnt)
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps for the sender 3 controls, writing the Snd2 fields of CnfgSnd23Prm and taking
    ''' table rows from SndTable first index 2.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Dim SndType As SndTypDataPars, ParseTmp As UShort
        Dim NmBuff As Byte(), IntCnt As Integer
        Dim AlrmBuff As Byte(), TmpChk As Boolean
        Try
            SndType.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SndType.UnUsed = 0
            SndType.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SndType.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SndType.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
            TmpChk = ChckBx_LowAlrmEnb_Snd3.Checked
            If TmpChk Then
                SndType.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd3.Value * 10)
            Else
                SndType.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            TmpChk = ChckBx_LowWarnEnb_Snd3.Checked
            If TmpChk Then
                SndType.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd3.Value * 10)
            Else
                SndType.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            TmpChk = ChckBx_HighAlrmEnb_Snd3.Checked
            If TmpChk Then
                SndType.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd3.Value * 10)
            Else
                SndType.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            TmpChk = ChckBx_HighWarnEnb_Snd3.Checked
            If TmpChk Then
                SndType.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd3.Value * 10)
            Else
                SndType.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If
            ParseTmp = RevParseSndData(SndType)
            CnfgSnd23Prm.Snd2TypParam = ParseTmp

            For IntCnt = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * IntCnt) = SndTable(2, IntCnt, 0)
                CnfgSnd23Prm.Snd2Table(2 * IntCnt + 1) = SndTable(2, IntCnt, 1)
            Next

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, CType(" ", Char))
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, CType(" ", Char))
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, CType(" ", Char))
            NmBuff = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For IntCnt = 0 To NmBuff.Length - 1
                CnfgSnd23Prm.Snd2NameStr(IntCnt) = NmBuff(IntCnt)
            Next
            AlrmBuff = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For IntCnt = 0 To AlrmBuff.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(IntCnt) = AlrmBuff(IntCnt)
            Next
            AlrmBuff = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For IntCnt = 0 To AlrmBuff.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(IntCnt) = AlrmBuff(IntCnt)
            Next

        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region " General Functions "

    ''' <summary>
    ''' Unpacks an input configuration word from the low bits upward: bits 0-6 InpFunc, 7 LatchTyp,
    ''' 8-9 AlarmTyp, 10-11 SmplTyp, 12 ContcTyp, 13 SwtchTyp, 14-15 InpDly. For example &amp;H8185
    ''' gives InpFunc 5, LatchTyp 1, AlarmTyp 1, SmplTyp 0, ContcTyp 0, SwtchTyp 0 and InpDly 2.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UShort) As INDataPars
        Dim InpType As INDataPars, ParseVal As UShort
        Try
            ParseVal = Val
            ' Each field is masked before the shift consumes its bits, so the order of mask and
            ' shift must stay paired with the widths listed above.
            InpType.InpFunc = ParseVal And &H7FUS
            ParseVal = ParseVal >> 7
            InpType.LatchTyp = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            InpType.AlarmTyp = ParseVal And &H3US
            ParseVal = ParseVal >> 2
            InpType.SmplTyp = ParseVal And &H3US
            ParseVal = ParseVal >> 2
            InpType.ContcTyp = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            InpType.SwtchTyp = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            InpType.InpDly = ParseVal And &H3US
            Return (InpType)
        Catch ex As Exception
            ' On any exception the caller gets a structure with every field zero rather than an
            ' error.
            InpType.InpFunc = 0
            InpType.LatchTyp = 0
            InpType.AlarmTyp = 0
            InpType.SmplTyp = 0
            InpType.ContcTyp = 0
            InpType.SwtchTyp = 0
            InpType.InpDly = 0
            Return (InpType)
        End Try
    End Function
    ''' <summary>
    ''' Inverse of ParseInputData, using the same bit positions. Each field is shifted into place
    ''' and masked, so an oversized field value cannot spill into its neighbours; because the masks
    ''' do not overlap, adding the parts gives the same result as combining them bit by bit.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
        Try
            Dim CalcVal As UShort = 0, ParseVal As INDataPars = Strctr
            CalcVal = Strctr.InpFunc And &H7FUS
            CalcVal = CalcVal + (Strctr.LatchTyp << 7 And &H80US)
            CalcVal = CalcVal + (Strctr.AlarmTyp << 8 And &H300US)
            CalcVal = CalcVal + (Strctr.SmplTyp << 10 And &HC00US)
            CalcVal = CalcVal + (Strctr.ContcTyp << 12 And &H1000US)
            CalcVal = CalcVal + (Strctr.SwtchTyp << 13 And &H2000US)
            CalcVal = CalcVal + (Strctr.InpDly << 14 And &HC000US)
            Return (CalcVal)
        Catch ex As Exception
            ' Returns 0 on any exception, which callers cannot tell apart from a genuinely
            ' all-zero word.
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Unpacks a sender type word: bits 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd, 10-11
    ''' AlarmOpn, 12 LoAlrm, 13 LoWarn, 14 HiAlrm, 15 HiWarn. For example &amp;H1083 gives SndTyp 3,
    ''' AlarmLvl 1, LoAlrm 1 and every other field 0. On exception every field comes back zero.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars
        Dim SndType As SndTypDataPars, ParseVal As UShort
        Try
            ParseVal = Val
            SndType.SndTyp = ParseVal And &HFUS
            ParseVal = ParseVal >> 4
            SndType.UnUsed = ParseVal And &H7US
            ParseVal = ParseVal >> 3
            SndType.AlarmLvl = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            SndType.AlarmHnd = ParseVal And &H3US
            ParseVal = ParseVal >> 2
            SndType.AlarmOpn = ParseVal And &H3US
            ParseVal = ParseVal >> 2
            SndType.LoAlrm = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            SndType.LoWarn = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            SndType.HiAlrm = ParseVal And &H1US
            ParseVal = ParseVal >> 1
            SndType.HiWarn = ParseVal And &H1US
            Return (SndType)
        Catch ex As Exception
            SndType.SndTyp = 0
            SndType.UnUsed = 0
            SndType.AlarmLvl = 0
            SndType.AlarmHnd = 0
            SndType.AlarmOpn = 0
            SndType.LoAlrm = 0
            SndType.LoWarn = 0
            SndType.HiAlrm = 0
            SndType.HiWarn = 0
            Return (SndType)
        End Try
    End Function
    ''' <summary>
    ''' Inverse of ParseSndData with matching positions and masks. The sender readers set UnUsed to
    ''' 0, so bits 4-6 of the packed word come out clear.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort
        Try
            Dim CalcVal As UShort = 0, ParseVal As SndTypDataPars = Strctr
            ' Fields are added in ascending bit order; the masks keep each contribution inside its
            ' own bits, so the sum equals the combined bit pattern.
            CalcVal = Strctr.SndTyp And &HFUS
            CalcVal = CalcVal + (Strctr.UnUsed << 4 And &H70US)
            CalcVal = CalcVal + (Strctr.AlarmLvl << 7 And &H80US)
            CalcVal = CalcVal + (Strctr.AlarmHnd << 8 And &H300US)
            CalcVal = CalcVal + (Strctr.AlarmOpn << 10 And &HC00US)
            CalcVal = CalcVal + (Strctr.LoAlrm << 12 And &H1000US)
            CalcVal = CalcVal + (Strctr.LoWarn << 13 And &H2000US)
            CalcVal = CalcVal + (Strctr.HiAlrm << 14 And &H4000US)
            CalcVal = CalcVal + (Strctr.HiWarn << 15 And &H8000US)
            Return (CalcVal)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Builds a string with one character per byte using Chr, so an empty array gives "". Byte
    ''' values above 127 map through the current ANSI code page. A null array throws inside the Try,
    ''' and the catch returns "".
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Try
            Dim IntCnt As Integer, RetStr As String = ""
            For IntCnt = 0 To ChrBuf.Length - 1
                RetStr &= Chr(ChrBuf(IntCnt))
            Next
            Return (RetStr)
        Catch ex As Exception
            Return ("")
        End Try
    End Function
    ''' <summary>
    ''' Converts each character to one byte with Asc and CByte, the reverse of ChrToStr. An empty
    ''' string gives ReDim 0 To -1, a zero-length array, and the loop does not run. Mid is 1-based,
    ''' hence the loop from 1 and the store at IntCnt - 1.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Try
            Dim IntCnt As Integer, OneByte As Byte, OutByte As Byte()
            ReDim OutByte(0 To LcdStr.Length - 1)
            For IntCnt = 1 To LcdStr.Length
                OneByte = CByte(Asc(Mid(LcdStr, IntCnt, 1)))
                OutByte(IntCnt - 1) = OneByte
            Next
            Return (OutByte)
        Catch ex As Exception
            ' A character whose Asc code lies outside 0-255 makes CByte throw; the ReDim then sets
            ' the return value to a zero-filled array of the string's length, which the sender
            ' readers copy over the blank-filled buffer.
            ReDim StrToChr(0 To LcdStr.Length - 1)
        End Try
    End Function
    ''' <summary>
    ''' Overwrites every element of the existing array in place with the character code of FlsChr,
    ''' keeping its length. A null buffer throws on Length and is caught, so nothing changes.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Try
            Dim IntCnt As Integer
            For IntCnt = 0 To ChrBuf.Length - 1
                ChrBuf(IntCnt) = CByte(Asc(FlsChr))
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
End Namespace
