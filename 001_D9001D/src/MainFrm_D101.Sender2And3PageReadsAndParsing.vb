' Collects the settings of pages Snd2 and Snd3 from their form controls into the CnfgSnd01Prm and
' CnfgSnd23Prm structures. Two pairs of functions pack and unpack 16-bit words as bit fields;
' RevParseSndData supplies the packed type word during collection. Helpers convert between strings
' and byte arrays, and FlushToChr pads fixed-length text buffers. Other routines set alarm control
' ranges from SndTable minima and maxima, set unit labels by type, and write or clear checksum
' words in MBWrRegBuf at a 128-entry stride. Most routines catch exceptions and return zero or
' empty defaults without showing a message.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits Form

#Region "D100 Specifics"

	''' <summary>
	''' Page Snd2 writes into the Snd1 fields of CnfgSnd01Prm and reads row 1 of SndTable. Each
	''' enabled limit is stored as the displayed value times ten, so 12.5 becomes 125. A cleared
	''' check box stores a zero limit and clears the matching flag bit in the packed type word. If
	''' an exception is thrown, the fields already written keep their new values and the rest are
	''' skipped.
	''' </summary>
	Private Sub GetPageSnd2Config()
        Dim Indx As Integer
        Dim SndDataUS As UShort
        Dim SndDatStrct As SndTypDataPars
        Dim LcdBytes() As Byte
        Dim MskBtsCntr As Integer
        Dim Enbld As Boolean
		Try
			' SelectedIndex values go straight into the bit fields. RevParseSndData masks each one
			' to its width, so an index wider than its field loses its upper bits.
			SndDatStrct.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
			SndDatStrct.UnUsed = 0
			SndDatStrct.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
			SndDatStrct.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
			SndDatStrct.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
			Enbld = ChckBx_LowAlrmEnb_Snd2.Checked
            If Enbld = True Then
				SndDatStrct.LoAlrm = 1
				CnfgSnd01Prm.Snd1LowAlrmLim = NumUpDwn_LowAlrm_Snd2.Value * 10
            Else
				SndDatStrct.LoAlrm = 0
				CnfgSnd01Prm.Snd1LowAlrmLim = 0
			End If
			Enbld = ChckBx_LowWarnEnb_Snd2.Checked
			If Enbld = True Then
				SndDatStrct.LoWarn = 1
				CnfgSnd01Prm.Snd1LowWarnLim = NumUpDwn_LowWarn_Snd2.Value * 10
            Else
				SndDatStrct.LoWarn = 0
				CnfgSnd01Prm.Snd1LowWarnLim = 0
			End If
			Enbld = ChckBx_HighAlrmEnb_Snd2.Checked
			If Enbld = True Then
				SndDatStrct.HiAlrm = 1
				CnfgSnd01Prm.Snd1HighAlrmLim = NumUpDwn_HighAlrm_Snd2.Value * 10
            Else
				SndDatStrct.HiAlrm = 0
				CnfgSnd01Prm.Snd1HighAlrmLim = 0
			End If
			Enbld = ChckBx_HighWarnEnb_Snd2.Checked
			If Enbld = True Then
				SndDatStrct.HiWarn = 1
				CnfgSnd01Prm.Snd1HighWarnLim = NumUpDwn_HighWarn_Snd2.Value * 10
            Else
				SndDatStrct.HiWarn = 0
				CnfgSnd01Prm.Snd1HighWarnLim = 0
			End If
			' Controlord for Snd1
			SndDataUS = RevParseSndData(SndDatStrct)
			CnfgSnd01Prm.Snd1TypParam = SndDataUS
			' Table for Snd1
			For Indx = 0 To 15
				' SndTable(row, i, 0) and SndTable(row, i, 1) are interleaved into the flat table,
				' so 16 pairs fill elements 0 to 31.
				CnfgSnd01Prm.Snd1Table(2 * Indx) = SndTable(1, Indx, 0)
				CnfgSnd01Prm.Snd1Table(2 * Indx + 1) = SndTable(1, Indx, 1)
			Next
			' Name for sound1
			FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
			FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
			FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)
			LcdBytes = StrToChr(MskdTxtBx_SndName_Snd2.Text)
			For MskBtsCntr = 0 To LcdBytes.Length - 1
				CnfgSnd01Prm.Snd1NameStr(MskBtsCntr) = LcdBytes(MskBtsCntr)
			Next
			' Low Alarm string
			LcdBytes = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
			For MskBtsCntr = 0 To LcdBytes.Length - 1
				CnfgSnd01Prm.Snd1LowAlrmStr(MskBtsCntr) = LcdBytes(MskBtsCntr)
			Next
			' high Alarm string
			LcdBytes = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
			For MskBtsCntr = 0 To LcdBytes.Length - 1
				CnfgSnd01Prm.Snd1HighAlrmStr(MskBtsCntr) = LcdBytes(MskBtsCntr)
			Next
		Catch ex As Exception
			' The flag is forced to False, so the message never shows and the exception is
			' swallowed.
			Enbld = False
            If Enbld = True Then MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

	''' <summary>
	''' This routine mirrors GetPageSnd2Config for page Snd3. It fills the Snd2 fields of
	''' CnfgSnd23Prm and reads row 2 of SndTable, applying the same times-ten limits and space
	''' padding.
	''' </summary>
	Private Sub GetPageSnd3Config()
        Dim Indx As Integer
        Dim SndDataUS As UShort
        Dim SndDatStrct As SndTypDataPars
        Dim LcdBytes() As Byte
        Dim MskBtsCntr As Integer
        Dim Enbld As Boolean
		Try
			SndDatStrct.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
			SndDatStrct.UnUsed = 0
			SndDatStrct.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
			SndDatStrct.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
			SndDatStrct.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
			Enbld = ChckBx_LowAlrmEnb_Snd3.Checked
            If Enbld = True Then
				SndDatStrct.LoAlrm = 1
				CnfgSnd23Prm.Snd2LowAlrmLim = NumUpDwn_LowAlrm_Snd3.Value * 10
            Else
				SndDatStrct.LoAlrm = 0
				CnfgSnd23Prm.Snd2LowAlrmLim = 0
			End If
			Enbld = ChckBx_LowWarnEnb_Snd3.Checked
			If Enbld = True Then
				SndDatStrct.LoWarn = 1
				CnfgSnd23Prm.Snd2LowWarnLim = NumUpDwn_LowWarn_Snd3.Value * 10
            Else
				SndDatStrct.LoWarn = 0
				CnfgSnd23Prm.Snd2LowWarnLim = 0
			End If
			Enbld = ChckBx_HighAlrmEnb_Snd3.Checked
			If Enbld = True Then
				SndDatStrct.HiAlrm = 1
				CnfgSnd23Prm.Snd2HighAlrmLim = NumUpDwn_HighAlrm_Snd3.Value * 10
            Else
				SndDatStrct.HiAlrm = 0
				CnfgSnd23Prm.Snd2HighAlrmLim = 0
			End If
			Enbld = ChckBx_HighWarnEnb_Snd3.Checked
			If Enbld = True Then
				SndDatStrct.HiWarn = 1
				CnfgSnd23Prm.Snd2HighWarnLim = NumUpDwn_HighWarn_Snd3.Value * 10
            Else
				SndDatStrct.HiWarn = 0
				CnfgSnd23Prm.Snd2HighWarnLim = 0
			End If
			' Controlord for Snd2
			SndDataUS = RevParseSndData(SndDatStrct)
			CnfgSnd23Prm.Snd2TypParam = SndDataUS
			' Table for Snd2
			For Indx = 0 To 15
				CnfgSnd23Prm.Snd2Table(2 * Indx) = SndTable(2, Indx, 0)
				CnfgSnd23Prm.Snd2Table(2 * Indx + 1) = SndTable(2, Indx, 1)
			Next
			' Name for sound2
			FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
			FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
			FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)
			LcdBytes = StrToChr(MskdTxtBx_SndName_Snd3.Text)
			For MskBtsCntr = 0 To LcdBytes.Length - 1
				CnfgSnd23Prm.Snd2NameStr(MskBtsCntr) = LcdBytes(MskBtsCntr)
			Next
			' Low Alarm string
			LcdBytes = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
			For MskBtsCntr = 0 To LcdBytes.Length - 1
				CnfgSnd23Prm.Snd2LowAlrmStr(MskBtsCntr) = LcdBytes(MskBtsCntr)
			Next
			' high Alarm string
			LcdBytes = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
			For MskBtsCntr = 0 To LcdBytes.Length - 1
				CnfgSnd23Prm.Snd2HighAlrmStr(MskBtsCntr) = LcdBytes(MskBtsCntr)
			Next
		Catch ex As Exception
			Enbld = False
            If Enbld = True Then MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

	''' <summary>
	''' Enables or disables the exercise-schedule controls together. The seven week combo boxes
	''' change only when disabling, or when enabling while CmbBx_Cnfg_MdExrPrd has an index above 0.
	''' And binds tighter than Or, so the test reads (Enbl And index &gt; 0) Or Not Enbl. When
	''' enabling with index 0 or -1, the week boxes keep whatever state they had.
	''' </summary>
	Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

		ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
		CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
		If (Enbl = True And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0 Or Enbl = False) Then
			CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
			CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
			CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
			CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
			CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
			CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
			CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
		End If

		CmbBx_Cnfg_MdExrDay1.Enabled = Enbl
		CmbBx_Cnfg_MdExrDay2.Enabled = Enbl
		CmbBx_Cnfg_MdExrDay3.Enabled = Enbl
		CmbBx_Cnfg_MdExrDay4.Enabled = Enbl
		CmbBx_Cnfg_MdExrDay5.Enabled = Enbl
		CmbBx_Cnfg_MdExrDay6.Enabled = Enbl
		CmbBx_Cnfg_MdExrDay7.Enabled = Enbl

		DtTmPckr_ExrStrTm1.Enabled = Enbl
		DtTmPckr_ExrStrTm2.Enabled = Enbl
		DtTmPckr_ExrStrTm3.Enabled = Enbl
		DtTmPckr_ExrStrTm4.Enabled = Enbl
		DtTmPckr_ExrStrTm5.Enabled = Enbl
		DtTmPckr_ExrStrTm6.Enabled = Enbl
		DtTmPckr_ExrStrTm7.Enabled = Enbl

		DtTmPckr_ExrDrtTm1.Enabled = Enbl
		DtTmPckr_ExrDrtTm2.Enabled = Enbl
		DtTmPckr_ExrDrtTm3.Enabled = Enbl
		DtTmPckr_ExrDrtTm4.Enabled = Enbl
		DtTmPckr_ExrDrtTm5.Enabled = Enbl
		DtTmPckr_ExrDrtTm6.Enabled = Enbl
		DtTmPckr_ExrDrtTm7.Enabled = Enbl

	End Sub

	''' <summary>
	''' Unpacks a 16-bit input word from the low bits upward. Bits 0-6 are InpFunc, bit 7 is
	''' LatchTyp, bits 8-9 are AlarmTyp, bits 10-11 are SmplTyp, bit 12 is ContcTyp, bit 13 is
	''' SwtchTyp, and bits 14-15 are InpDly. For example, &amp;H8485 gives InpFunc 5, LatchTyp 1,
	''' AlarmTyp 0, SmplTyp 1, ContcTyp 0, SwtchTyp 0 and InpDly 2.
	''' </summary>
	Private Function ParseInputData(ByVal Val As UShort) As INDataPars
		Try
			Dim ValBuff As UInt16
			Dim Buff As INDataPars

			ValBuff = Val

			Buff.InpFunc = ValBuff And &H7F
			ValBuff >>= 7
			Buff.LatchTyp = ValBuff And &H1
			ValBuff >>= 1
			Buff.AlarmTyp = ValBuff And &H3
			ValBuff >>= 2
			Buff.SmplTyp = ValBuff And &H3
			ValBuff >>= 2
			Buff.ContcTyp = ValBuff And &H1
			ValBuff >>= 1
			Buff.SwtchTyp = ValBuff And &H1
			ValBuff >>= 1
			Buff.InpDly = ValBuff And &H3

			Return (Buff)

		Catch ex As Exception
			If False Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			' On any exception the caller gets a structure with every field zero.
			Dim Strkr As INDataPars
			Strkr.InpFunc = 0
			Strkr.LatchTyp = 0
			Strkr.AlarmTyp = 0
			Strkr.SmplTyp = 0
			Strkr.ContcTyp = 0
			Strkr.SwtchTyp = 0
			Strkr.InpDly = 0
			Return (Strkr)
		End Try
	End Function

	''' <summary>
	''' This is the inverse of ParseInputData. Each field is shifted to its position and masked to
	''' its width, so an out-of-range value cannot spill into a neighbouring field. The masks never
	''' overlap, so the additions act like bitwise Or. Packing InpFunc 5, LatchTyp 1, SmplTyp 1 and
	''' InpDly 2 gives 5 + &amp;H80 + &amp;H400 + &amp;H8000 = &amp;H8485.
	''' </summary>
	Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
		Try
			Dim bfr As UInt16 = 0
			Dim Buff As INDataPars
			Buff = Strctr

			bfr = Strctr.InpFunc And &H7F
			bfr = bfr + (Strctr.LatchTyp << 7 And &H80)
			bfr = bfr + (Strctr.AlarmTyp << 8 And &H300)
			bfr = bfr + (Strctr.SmplTyp << 10 And &HC00)
			bfr = bfr + (Strctr.ContcTyp << 12 And &H1000)
			bfr = bfr + (Strctr.SwtchTyp << 13 And &H2000)
			bfr = bfr + (Strctr.InpDly << 14 And &HC000)

			Return (bfr)

		Catch ex As Exception
			If False Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			Return (0)
		End Try
	End Function

	''' <summary>
	''' Unpacks the type word. Bits 0-3 are SndTyp, bits 4-6 are UnUsed, bit 7 is AlarmLvl, bits 8-9
	''' are AlarmHnd, and bits 10-11 are AlarmOpn. Bits 12 to 15 are the LoAlrm, LoWarn, HiAlrm and
	''' HiWarn flags, one bit each.
	''' </summary>
	Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars
		Try
			Dim ValBuff As UInt16
			Dim Buff As SndTypDataPars

			ValBuff = Val
			Buff.SndTyp = ValBuff And &HF
			ValBuff >>= 4
			Buff.UnUsed = ValBuff And &H7
			ValBuff >>= 3
			Buff.AlarmLvl = ValBuff And &H1
			ValBuff >>= 1
			Buff.AlarmHnd = ValBuff And &H3
			ValBuff >>= 2
			Buff.AlarmOpn = ValBuff And &H3
			ValBuff >>= 2
			Buff.LoAlrm = ValBuff And &H1
			ValBuff >>= 1
			Buff.LoWarn = ValBuff And &H1
			ValBuff >>= 1
			Buff.HiAlrm = ValBuff And &H1
			ValBuff >>= 1
			Buff.HiWarn = ValBuff And &H1

			Return (Buff)

		Catch ex As Exception
			If False Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			Dim Strkr As SndTypDataPars
			Strkr.SndTyp = 0
			Strkr.UnUsed = 0
			Strkr.AlarmLvl = 0
			Strkr.AlarmHnd = 0
			Strkr.AlarmOpn = 0
			Strkr.LoAlrm = 0
			Strkr.LoWarn = 0
			Strkr.HiAlrm = 0
			Strkr.HiWarn = 0
			Return (Strkr)
		End Try
	End Function

	''' <summary>
	''' Packs the type word with the same layout as ParseSndData, using non-overlapping masks. For
	''' example, SndTyp 3, AlarmLvl 1, AlarmHnd 2, LoAlrm 1 and HiAlrm 1 give 3 + &amp;H80 +
	''' &amp;H200 + &amp;H1000 + &amp;H4000 = &amp;H5283. On an exception the result is 0.
	''' </summary>
	Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort
		Try
			Dim bfr As UInt16 = 0
			Dim Buff As SndTypDataPars
			Buff = Strctr

			bfr = Strctr.SndTyp And &HF
			bfr = bfr + (Strctr.UnUsed << 4 And &H70)
			bfr = bfr + (Strctr.AlarmLvl << 7 And &H80)
			bfr = bfr + (Strctr.AlarmHnd << 8 And &H300)
			bfr = bfr + (Strctr.AlarmOpn << 10 And &HC00)
			bfr = bfr + (Strctr.LoAlrm << 12 And &H1000)
			bfr = bfr + (Strctr.LoWarn << 13 And &H2000)
			bfr = bfr + (Strctr.HiAlrm << 14 And &H4000)
			bfr = bfr + (Strctr.HiWarn << 15 And &H8000)

			Return (bfr)

		Catch ex As Exception
			If False Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			Return (0)
		End Try
	End Function

	''' <summary>
	''' Builds a string with one character per byte, so the result is as long as the buffer and
	''' keeps any trailing padding. If the conversion fails, the result is an empty string.
	''' </summary>
	Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

		Try
            Dim Indx As Integer
            Dim RetStr As String = ""
			For Indx = 0 To ChrBuf.Length - 1
				RetStr = RetStr & Chr(ChrBuf(Indx))
			Next
			Return RetStr

		Catch ex As Exception
			If False Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			Return ("")
		End Try
	End Function

	''' <summary>
	''' Produces one byte per character from Asc, so an empty string gives an empty array. If any
	''' character's code does not fit in a Byte, the whole result becomes a zero-filled array of the
	''' same length.
	''' </summary>
	Private Function StrToChr(ByVal LcdStr As String) As Byte()

		Try
            Dim Indx As Integer
            Dim ChrVal As Byte
            Dim ChrArr() As Byte
            ReDim ChrArr(LcdStr.Length - 1)
            ' Mid is 1-based while the array is 0-based, hence the Indx - 1.
            For Indx = 1 To LcdStr.Length
				ChrVal = Asc(Mid(LcdStr, Indx, 1))
				ChrArr(Indx - 1) = ChrVal
			Next
			Return ChrArr
		Catch ex As Exception
			If False Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
			Dim Fll(0 To (LcdStr.Length - 1)) As Byte
			Return (Fll)
		End Try
	End Function

	''' <summary>
	''' Overwrites every element with the character code of FlsChr. The array is changed in place
	''' and keeps its length.
	''' </summary>
	Private Sub FlushToChr(ByRef ChrBuf As Byte(), ByVal FlsChr As Char)
		Try
			Dim Indx As Integer
			For Indx = 0 To ChrBuf.Length - 1
				ChrBuf(Indx) = Asc(FlsChr)
			Next
		Catch ex As Exception
			If False Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

	''' <summary>
	''' Derives the ranges of the four alarm controls of page SndIx+1 from the smallest and largest
	''' SndTable values of that row. The NumericUpDown controls show the values divided by ten,
	''' while the TrackBars use the raw values. The levels are staggered by one step so that LowAlrm
	''' &lt; LowWarn &lt; HighWarn &lt; HighAlrm can be kept. For example, with min 0 and max 100,
	''' HighAlrm ranges over 0.3-10.0 and 3-100, and LowAlrm over 0.0-9.7 and 0-97.
	''' </summary>
	Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
		Try
			Dim Cntr1 As Integer
			Dim Cntr2 As Decimal
			Dim BuffI As Integer = 0
			Dim BuffD As Decimal = 0
			BuffI = MinValFnc(SndTable, SndIx)								' Find Minimum value from  SndTable
			' The raw minimum and maximum are stored before any control is touched. An SndIx
			' outside 0-2 therefore still updates SndMinValBuf and SndMaxValBuf but changes no
			' control.
			SndMinValBuf(SndIx) = BuffI										' Store Minimum value of SndTable 
			BuffI = BuffI
			BuffD = BuffI / 10
			Cntr1 = 0
			Cntr2 = 0
			Cntr1 = MaxValFnc(SndTable, SndIx)								' Find Maximum value from  SndTable
			SndMaxValBuf(SndIx) = Cntr1											' Store Maximum value of SndTable 
			' Integer division by 10 yields a fractional value here, so a raw maximum of 125
			' becomes 12.5.
			Cntr2 = Cntr1 / 10
			Select Case SndIx
				Case 0
					NumUpDwn_HighAlrm_Snd1.Maximum = Cntr2
					NumUpDwn_HighWarn_Snd1.Maximum = Cntr2 - 0.1D
					NumUpDwn_LowWarn_Snd1.Maximum = Cntr2 - 0.2D
					NumUpDwn_LowAlrm_Snd1.Maximum = Cntr2 - 0.3D
					TrckBr_HighAlrm_Snd1.Maximum = Cntr1
					TrckBr_HighWarn_Snd1.Maximum = Cntr1 - 1
					TrckBr_LowWarn_Snd1.Maximum = Cntr1 - 2
					TrckBr_LowAlrm_Snd1.Maximum = Cntr1 - 3
					NumUpDwn_HighAlrm_Snd1.Minimum = BuffD + 0.3D
					NumUpDwn_HighWarn_Snd1.Minimum = BuffD + 0.2D
					NumUpDwn_LowWarn_Snd1.Minimum = BuffD + 0.1D
					NumUpDwn_LowAlrm_Snd1.Minimum = BuffD
					TrckBr_HighAlrm_Snd1.Minimum = BuffI + 3
					TrckBr_HighWarn_Snd1.Minimum = BuffI + 2
					TrckBr_LowWarn_Snd1.Minimum = BuffI + 1
					TrckBr_LowAlrm_Snd1.Minimum = BuffI
				Case 1
					NumUpDwn_HighAlrm_Snd2.Maximum = Cntr2
					NumUpDwn_HighWarn_Snd2.Maximum = Cntr2 - 0.1D
					NumUpDwn_LowWarn_Snd2.Maximum = Cntr2 - 0.2D
					NumUpDwn_LowAlrm_Snd2.Maximum = Cntr2 - 0.3D
					TrckBr_HighAlrm_Snd2.Maximum = Cntr1
					TrckBr_HighWarn_Snd2.Maximum = Cntr1 - 1
					TrckBr_LowWarn_Snd2.Maximum = Cntr1 - 2
					TrckBr_LowAlrm_Snd2.Maximum = Cntr1 - 3
					NumUpDwn_HighAlrm_Snd2.Minimum = BuffD + 0.3D
					NumUpDwn_HighWarn_Snd2.Minimum = BuffD + 0.2D
					NumUpDwn_LowWarn_Snd2.Minimum = BuffD + 0.1D
					NumUpDwn_LowAlrm_Snd2.Minimum = BuffD
					TrckBr_HighAlrm_Snd2.Minimum = BuffI + 3
					TrckBr_HighWarn_Snd2.Minimum = BuffI + 2
					TrckBr_LowWarn_Snd2.Minimum = BuffI + 1
					TrckBr_LowAlrm_Snd2.Minimum = BuffI
				Case 2
					NumUpDwn_HighAlrm_Snd3.Maximum = Cntr2
					NumUpDwn_HighWarn_Snd3.Maximum = Cntr2 - 0.1D
					NumUpDwn_LowWarn_Snd3.Maximum = Cntr2 - 0.2D
					NumUpDwn_LowAlrm_Snd3.Maximum = Cntr2 - 0.3D
					TrckBr_HighAlrm_Snd3.Maximum = Cntr1
					TrckBr_HighWarn_Snd3.Maximum = Cntr1 - 1
					TrckBr_LowWarn_Snd3.Maximum = Cntr1 - 2
					TrckBr_LowAlrm_Snd3.Maximum = Cntr1 - 3
					NumUpDwn_HighAlrm_Snd3.Minimum = BuffD + 0.3D
					NumUpDwn_HighWarn_Snd3.Minimum = BuffD + 0.2D
					NumUpDwn_LowWarn_Snd3.Minimum = BuffD + 0.1D
					NumUpDwn_LowAlrm_Snd3.Minimum = BuffD
					TrckBr_HighAlrm_Snd3.Minimum = BuffI + 3
					TrckBr_HighWarn_Snd3.Minimum = BuffI + 2
					TrckBr_LowWarn_Snd3.Minimum = BuffI + 1
					TrckBr_LowAlrm_Snd3.Minimum = BuffI

			End Select

		Catch ex As Exception
			If False Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

	''' <summary>
	''' Chooses the unit label pair by searching SndTyp for localized type words, and the first
	''' match wins. Pressure selects row 0, Temperature row 1, and Percentage or FuelLevel both
	''' select row 2; any other text shows "---". If a lookup throws, the labels are left unchanged.
	''' </summary>
	Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)													' Set values and names of Alarm Unit Lables of Page Snd1
		Try
			Dim lbl1Val As String
			Dim lbl2Val As String
			If InStr(SndTyp, languageDict("Pressure")) <> 0 Then
				lbl1Val = SetUnitLblStr(0)(0)
				lbl2Val = SetUnitLblStr(0)(1)
			ElseIf InStr(SndTyp, languageDict("Temperature")) <> 0 Then
				lbl1Val = SetUnitLblStr(1)(0)
				lbl2Val = SetUnitLblStr(1)(1)
			ElseIf (InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0) Then
				lbl1Val = SetUnitLblStr(2)(0)
				lbl2Val = SetUnitLblStr(2)(1)
			Else
				lbl1Val = "---"
				lbl2Val = "---"
			End If
			' Set label units to sound control parameters' units
			Select Case SndIx
				Case 0
					Lbl_AlrmUnit1_Snd1.Text = lbl1Val
					Lbl_AlrmUnit2_Snd1.Text = lbl2Val
				Case 1
					Lbl_AlrmUnit1_Snd2.Text = lbl1Val
					Lbl_AlrmUnit2_Snd2.Text = lbl2Val
				Case 2
					Lbl_AlrmUnit1_Snd3.Text = lbl1Val
					Lbl_AlrmUnit2_Snd3.Text = lbl2Val
			End Select
		Catch ex As Exception
			Dim flg As Boolean = False
			If flg = True Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

	''' <summary>
	''' Checksum slots in MBWrRegBuf lie 128 entries apart starting at 1, so ChckSumBuf(n) goes to
	''' index 1 + 128*(n-1). For example, n = 10 goes to 1153. True copies entries 1-7 and 10 and
	''' leaves the other slots as they are. False zeroes all fifteen slots, from 1 to 1793.
	''' </summary>
	Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)

		Try
            Dim Flg As Boolean

			Flg = Sts
			If (Flg = True) Then
				MBWrRegBuf(1) = ChckSumBuf(1)
				MBWrRegBuf(129) = ChckSumBuf(2)
				MBWrRegBuf(257) = ChckSumBuf(3)
				MBWrRegBuf(385) = ChckSumBuf(4)
				MBWrRegBuf(513) = ChckSumBuf(5)
				MBWrRegBuf(641) = ChckSumBuf(6)
				MBWrRegBuf(769) = ChckSumBuf(7)
				MBWrRegBuf(1153) = ChckSumBuf(10)
			Else

				MBWrRegBuf(1) = 0
				MBWrRegBuf(129) = 0
				MBWrRegBuf(257) = 0
				MBWrRegBuf(385) = 0
				MBWrRegBuf(513) = 0
				MBWrRegBuf(641) = 0
				MBWrRegBuf(769) = 0
				MBWrRegBuf(897) = 0
				MBWrRegBuf(1025) = 0
				MBWrRegBuf(1153) = 0
				MBWrRegBuf(1281) = 0
				MBWrRegBuf(1409) = 0
				MBWrRegBuf(1537) = 0
				MBWrRegBuf(1665) = 0
				MBWrRegBuf(1793) = 0

			End If

		Catch ex As Exception
			Dim Flg As Boolean = False
			If (Flg = True) Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
		End Try
	End Sub

#End Region

End Class
End Namespace
