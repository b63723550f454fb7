' Copies the current values of the configuration page controls into shared parameter structures.
' The three output readers take combo-box indices: two of them fill DigOUTParam slots 0 to 39 and
' one fills LEDParam slots 0 to 3. The five sender readers each pack combo indices and enable
' flags through RevParseSndData, store enabled limits scaled by ten, flatten that sender's 16
' SndTable rows and overwrite three byte strings. Senders 1 and 2 write CnfgSnd01Prm, senders 3
' and 4 write CnfgSnd23Prm, and sender 5 writes CnfgSnd45Prm, always using field prefix Snd(N-1).
' Every routine catches its own exceptions and shows a message box, so fields written before a
' failure keep their new values.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_D700MK2
	Inherits System.Windows.Forms.Form
	
#Region "======================================Get Configuration Section 17 ==================================="
 
	'Config Get IOControl Page Std Output
	Private Sub GetPageStdOutConfig()
		' Slots 0 to 7 come from the first eight output combos; the extended-page reader continues
		' at slot 8, so both must run to fill the whole array.
		Try
			' SelectedIndex is stored unchanged, so a combo with no selection writes -1 into its
			' slot.
			CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
			CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
			CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
			CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex
			CnfgIOPrm.DigOUTParam(4) = CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex
			CnfgIOPrm.DigOUTParam(5) = CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex
			CnfgIOPrm.DigOUTParam(6) = CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex
			CnfgIOPrm.DigOUTParam(7) = CmbBx_Cnfg_Fnc_DigOUT08.SelectedIndex
			
		Catch excep As System.Exception
			MsgBox("GetPageStdOutConfig() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	'Config Get IOControl Page Ext Output
	Private Sub GetPageExtOutConfig()
		' Slots 8 to 39 follow on from the standard page with no overlap; control DigOUTnn lands
		' in slot nn-1.
		Try
			CnfgIOPrm.DigOUTParam(8) = CmbBx_Cnfg_Fnc_DigOUT09.SelectedIndex
			CnfgIOPrm.DigOUTParam(9) = CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex
			CnfgIOPrm.DigOUTParam(10) = CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex
			CnfgIOPrm.DigOUTParam(11) = CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex
			CnfgIOPrm.DigOUTParam(12) = CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex
			CnfgIOPrm.DigOUTParam(13) = CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex
			CnfgIOPrm.DigOUTParam(14) = CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex
			CnfgIOPrm.DigOUTParam(15) = CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex
			CnfgIOPrm.DigOUTParam(16) = CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex
			CnfgIOPrm.DigOUTParam(17) = CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex
			CnfgIOPrm.DigOUTParam(18) = CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex
			CnfgIOPrm.DigOUTParam(19) = CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex
			
			' Outputs 21 to 40 continue the same one-to-one mapping into slots 20 to 39.
			CnfgIOPrm.DigOUTParam(20) = CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex
			CnfgIOPrm.DigOUTParam(21) = CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex
			CnfgIOPrm.DigOUTParam(22) = CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex
			CnfgIOPrm.DigOUTParam(23) = CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex
			CnfgIOPrm.DigOUTParam(24) = CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex
			CnfgIOPrm.DigOUTParam(25) = CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex
			CnfgIOPrm.DigOUTParam(26) = CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex
			CnfgIOPrm.DigOUTParam(27) = CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex
			CnfgIOPrm.DigOUTParam(28) = CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex
			CnfgIOPrm.DigOUTParam(29) = CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex
			CnfgIOPrm.DigOUTParam(30) = CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex
			CnfgIOPrm.DigOUTParam(31) = CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex
			CnfgIOPrm.DigOUTParam(32) = CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex
			CnfgIOPrm.DigOUTParam(33) = CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex
			CnfgIOPrm.DigOUTParam(34) = CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex
			CnfgIOPrm.DigOUTParam(35) = CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex
			CnfgIOPrm.DigOUTParam(36) = CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex
			CnfgIOPrm.DigOUTParam(37) = CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex
			CnfgIOPrm.DigOUTParam(38) = CmbBx_Cnfg_Fnc_DigOUT39.SelectedIndex
			CnfgIOPrm.DigOUTParam(39) = CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex
		Catch excep As System.Exception
			' Any exception stops the copy at the failing slot; later slots keep their previous
			' values.
			MsgBox("GetPageExtOutConfig() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	
	'Config Get IOControl Page PanelLed Output
	Private Sub GetPageLedOutConfig()
		' Four panel LED combos map to LEDParam slots 0 to 3 in order.
		Try
			CnfgIOPrm.LEDParam(0) = CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex
			CnfgIOPrm.LEDParam(1) = CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex
			CnfgIOPrm.LEDParam(2) = CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex
			CnfgIOPrm.LEDParam(3) = CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex
		Catch excep As System.Exception
			MsgBox("GetPageLedOutConfig() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	'Config Get IOControl Page Snd1
	Private Sub GetPageSnd1Config()
		' Sender 1 writes the Snd0 fields of CnfgSnd01Prm and reads row block 0 of SndTable.
		Try
			' SndNbr is reused as the loop index for the table copy and all three string copies.
			Dim SndNbr As Integer
			Dim LclSndPar As SndTypDataPars
			LclSndPar.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
			' UnUsed is set to zero explicitly before the structure is packed, together with the
			' combo-derived fields.
			LclSndPar.UnUsed = 0
			LclSndPar.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
			LclSndPar.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
			LclSndPar.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
			' Each enabled limit sets its flag to 1 and stores Value times ten as Short. For
			' example, 12.3 becomes 123. A Decimal half-way result such as 123.5 rounds to even
			' (124). A result beyond 32767 raises an overflow, which jumps to the Catch and leaves
			' the remaining fields unwritten. A disabled limit stores flag 0 and limit 0, whatever
			' the box shows.
			If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
				LclSndPar.LoAlrm = 1
				CnfgSnd01Prm.Snd0LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd1.Value * 10)
			Else
				LclSndPar.LoAlrm = 0
				CnfgSnd01Prm.Snd0LowAlrmLim = 0
			End If
			If ChckBx_LowWarnEnb_Snd1.Checked = True Then
				LclSndPar.LoWarn = 1
				CnfgSnd01Prm.Snd0LowWarnLim = CShort(NumUpDwn_LowWarn_Snd1.Value * 10)
			Else
				LclSndPar.LoWarn = 0
				CnfgSnd01Prm.Snd0LowWarnLim = 0
			End If
			If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
				LclSndPar.HiAlrm = 1
				CnfgSnd01Prm.Snd0HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd1.Value * 10)
			Else
				LclSndPar.HiAlrm = 0
				CnfgSnd01Prm.Snd0HighAlrmLim = 0
			End If
			If ChckBx_HighWarnEnb_Snd1.Checked = True Then
				LclSndPar.HiWarn = 1
				CnfgSnd01Prm.Snd0HighWarnLim = CShort(NumUpDwn_HighWarn_Snd1.Value * 10)
			Else
				LclSndPar.HiWarn = 0
				CnfgSnd01Prm.Snd0HighWarnLim = 0
			End If
			' Packing must come after all four flag blocks, because RevParseSndData reads the
			' finished LclSndPar.
			CnfgSnd01Prm.Snd0TypParam = RevParseSndData(LclSndPar)
			
			' Each of the 16 rows is stored as two adjacent entries. Column 0 goes to index 2k and
			' column 1 to 2k+1, so row 3 fills indices 6 and 7 and the flat table needs 32
			' entries.
			For SndNbr = 0 To 15
				CnfgSnd01Prm.Snd0Table(2 * SndNbr) = SndTable(0, SndNbr, 0)
				CnfgSnd01Prm.Snd0Table((2 * SndNbr) + 1) = SndTable(0, SndNbr, 1)
			Next SndNbr
			
			' FlushToChr runs on all three strings before any text is copied. The copy loops then
			' overwrite only as many leading bytes as the converted text contains.
			FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
			FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
			FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)
			
			' The text is converted with StrToChr and copied from index 0 up. An empty result
			' skips the loop. A result longer than the destination raises an index error, so the
			' low and high alarm strings would not be copied.
			Dim LclSndNamString() As Byte = StrToChr(MskdTxtBx_SndName_Snd1.Text)
			For SndNbr = 0 To LclSndNamString.Length - 1
				CnfgSnd01Prm.Snd0NameStr(SndNbr) = LclSndNamString(SndNbr)
			Next SndNbr
			
			' The low alarm text is copied the same way into the start of Snd0LowAlrmStr.
			Dim LclSndLowAlrmString() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
			For SndNbr = 0 To LclSndLowAlrmString.Length - 1
				CnfgSnd01Prm.Snd0LowAlrmStr(SndNbr) = LclSndLowAlrmString(SndNbr)
			Next SndNbr
			
			' The high alarm text is copied last. A failure in an earlier loop leaves this string
			' as FlushToChr left it.
			Dim LclSndHighAlrmString() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
			For SndNbr = 0 To LclSndHighAlrmString.Length - 1
				CnfgSnd01Prm.Snd0HighAlrmStr(SndNbr) = LclSndHighAlrmString(SndNbr)
			Next SndNbr
		Catch excep As System.Exception
			' The message names this routine, so the user can tell which sender page failed.
			MsgBox("GetPageSnd1Config() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	'Config Get IOControl Page Snd2
	Private Sub GetPageSnd2Config()
		' Sender 2 repeats sender 1's steps, writing the Snd1 fields of CnfgSnd01Prm and reading
		' SndTable row block 1.
		Try
			Dim SndNbr As Integer
			Dim LclSndPar As SndTypDataPars
			LclSndPar.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
			LclSndPar.UnUsed = 0
			LclSndPar.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
			LclSndPar.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
			LclSndPar.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
			If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
				LclSndPar.LoAlrm = 1
				' This uses the same times-ten Short conversion and overflow path as sender 1's
				' limits.
				CnfgSnd01Prm.Snd1LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd2.Value * 10)
			Else
				LclSndPar.LoAlrm = 0
				CnfgSnd01Prm.Snd1LowAlrmLim = 0
			End If
			If ChckBx_LowWarnEnb_Snd2.Checked = True Then
				LclSndPar.LoWarn = 1
				CnfgSnd01Prm.Snd1LowWarnLim = CShort(NumUpDwn_LowWarn_Snd2.Value * 10)
			Else
				LclSndPar.LoWarn = 0
				CnfgSnd01Prm.Snd1LowWarnLim = 0
			End If
			If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
				LclSndPar.HiAlrm = 1
				CnfgSnd01Prm.Snd1HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd2.Value * 10)
			Else
				LclSndPar.HiAlrm = 0
				CnfgSnd01Prm.Snd1HighAlrmLim = 0
			End If
			If ChckBx_HighWarnEnb_Snd2.Checked = True Then
				LclSndPar.HiWarn = 1
				CnfgSnd01Prm.Snd1HighWarnLim = CShort(NumUpDwn_HighWarn_Snd2.Value * 10)
			Else
				LclSndPar.HiWarn = 0
				CnfgSnd01Prm.Snd1HighWarnLim = 0
			End If
			' The packed value goes to Snd1TypParam only after every flag for sender 2 is set.
			CnfgSnd01Prm.Snd1TypParam = RevParseSndData(LclSndPar)
			
			' Row k of SndTable block 1 fills indices 2k and 2k+1 of Snd1Table.
			For SndNbr = 0 To 15
				CnfgSnd01Prm.Snd1Table(2 * SndNbr) = SndTable(1, SndNbr, 0)
				CnfgSnd01Prm.Snd1Table((2 * SndNbr) + 1) = SndTable(1, SndNbr, 1)
			Next SndNbr
			
			' These strings are pre-filled with FlushToChr before the sender 2 text is copied over
			' their start.
			FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
			FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
			FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)
			
			Dim LclSndNamString() As Byte = StrToChr(MskdTxtBx_SndName_Snd2.Text)
			For SndNbr = 0 To LclSndNamString.Length - 1
				CnfgSnd01Prm.Snd1NameStr(SndNbr) = LclSndNamString(SndNbr)
			Next SndNbr
			
			Dim LclSndLowAlrmString() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
			For SndNbr = 0 To LclSndLowAlrmString.Length - 1
				CnfgSnd01Prm.Snd1LowAlrmStr(SndNbr) = LclSndLowAlrmString(SndNbr)
			Next SndNbr
			
			Dim LclSndHighAlrmString() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
			For SndNbr = 0 To LclSndHighAlrmString.Length - 1
				CnfgSnd01Prm.Snd1HighAlrmStr(SndNbr) = LclSndHighAlrmString(SndNbr)
			Next SndNbr
		Catch excep As System.Exception
			MsgBox("GetPageSnd2Config() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	'Config Get IOControl Page Snd3
	Private Sub GetPageSnd3Config()
		' Sender 3 switches to CnfgSnd23Prm, writing its Snd2 fields and reading SndTable row
		' block 2.
		Try
			Dim SndNbr As Integer
			Dim LclSndPar As SndTypDataPars
			LclSndPar.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
			LclSndPar.UnUsed = 0
			LclSndPar.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
			LclSndPar.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
			LclSndPar.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
			If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
				LclSndPar.LoAlrm = 1
				' If the low alarm is enabled, 5.5 stores 55. If it is disabled, the limit is
				' zeroed rather than left at its old value.
				CnfgSnd23Prm.Snd2LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd3.Value * 10)
			Else
				LclSndPar.LoAlrm = 0
				CnfgSnd23Prm.Snd2LowAlrmLim = 0
			End If
			If ChckBx_LowWarnEnb_Snd3.Checked = True Then
				LclSndPar.LoWarn = 1
				CnfgSnd23Prm.Snd2LowWarnLim = CShort(NumUpDwn_LowWarn_Snd3.Value * 10)
			Else
				LclSndPar.LoWarn = 0
				CnfgSnd23Prm.Snd2LowWarnLim = 0
			End If
			If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
				LclSndPar.HiAlrm = 1
				CnfgSnd23Prm.Snd2HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd3.Value * 10)
			Else
				LclSndPar.HiAlrm = 0
				CnfgSnd23Prm.Snd2HighAlrmLim = 0
			End If
			If ChckBx_HighWarnEnb_Snd3.Checked = True Then
				LclSndPar.HiWarn = 1
				CnfgSnd23Prm.Snd2HighWarnLim = CShort(NumUpDwn_HighWarn_Snd3.Value * 10)
			Else
				LclSndPar.HiWarn = 0
				CnfgSnd23Prm.Snd2HighWarnLim = 0
			End If
			' Snd2TypParam takes the packed result of the four combos and four flags for sender 3.
			CnfgSnd23Prm.Snd2TypParam = RevParseSndData(LclSndPar)
			
			' The 16 pairs from block 2 are interleaved into Snd2Table as indices 0 to 31.
			For SndNbr = 0 To 15
				CnfgSnd23Prm.Snd2Table(2 * SndNbr) = SndTable(2, SndNbr, 0)
				CnfgSnd23Prm.Snd2Table((2 * SndNbr) + 1) = SndTable(2, SndNbr, 1)
			Next SndNbr
			
			FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
			FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
			FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)
			
			' As in the other senders, an over-long name text raises an error that skips the
			' remaining two string copies.
			Dim LclSndNamString() As Byte = StrToChr(MskdTxtBx_SndName_Snd3.Text)
			For SndNbr = 0 To LclSndNamString.Length - 1
				CnfgSnd23Prm.Snd2NameStr(SndNbr) = LclSndNamString(SndNbr)
			Next SndNbr
			
			Dim LclSndLowAlrmString() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
			For SndNbr = 0 To LclSndLowAlrmString.Length - 1
				CnfgSnd23Prm.Snd2LowAlrmStr(SndNbr) = LclSndLowAlrmString(SndNbr)
			Next SndNbr
			
			Dim LclSndHighAlrmString() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
			For SndNbr = 0 To LclSndHighAlrmString.Length - 1
				CnfgSnd23Prm.Snd2HighAlrmStr(SndNbr) = LclSndHighAlrmString(SndNbr)
			Next SndNbr
		Catch excep As System.Exception
			MsgBox("GetPageSnd3Config() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	'Config Get IOControl Page Snd4
	Private Sub GetPageSnd4Config()
		' Sender 4 writes the Snd3 fields of CnfgSnd23Prm, the same structure sender 3 fills, and
		' reads SndTable block 3.
		Try
			Dim SndNbr As Integer
			Dim LclSndPar As SndTypDataPars
			LclSndPar.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
			LclSndPar.UnUsed = 0
			LclSndPar.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
			LclSndPar.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
			LclSndPar.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex
			If ChckBx_LowAlrmEnb_Snd4.Checked = True Then
				LclSndPar.LoAlrm = 1
				' Each limit uses the same scale-by-ten rule: 100.0 stores 1000, and a disabled
				' check box stores 0.
				CnfgSnd23Prm.Snd3LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd4.Value * 10)
			Else
				LclSndPar.LoAlrm = 0
				CnfgSnd23Prm.Snd3LowAlrmLim = 0
			End If
			If ChckBx_LowWarnEnb_Snd4.Checked = True Then
				LclSndPar.LoWarn = 1
				CnfgSnd23Prm.Snd3LowWarnLim = CShort(NumUpDwn_LowWarn_Snd4.Value * 10)
			Else
				LclSndPar.LoWarn = 0
				CnfgSnd23Prm.Snd3LowWarnLim = 0
			End If
			If ChckBx_HighAlrmEnb_Snd4.Checked = True Then
				LclSndPar.HiAlrm = 1
				CnfgSnd23Prm.Snd3HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd4.Value * 10)
			Else
				LclSndPar.HiAlrm = 0
				CnfgSnd23Prm.Snd3HighAlrmLim = 0
			End If
			If ChckBx_HighWarnEnb_Snd4.Checked = True Then
				LclSndPar.HiWarn = 1
				CnfgSnd23Prm.Snd3HighWarnLim = CShort(NumUpDwn_HighWarn_Snd4.Value * 10)
			Else
				LclSndPar.HiWarn = 0
				CnfgSnd23Prm.Snd3HighWarnLim = 0
			End If
			' Packing follows the four flag blocks, as in the other senders.
			CnfgSnd23Prm.Snd3TypParam = RevParseSndData(LclSndPar)
			
			' Row 15 of block 3 lands in Snd3Table indices 30 and 31.
			For SndNbr = 0 To 15
				CnfgSnd23Prm.Snd3Table(2 * SndNbr) = SndTable(3, SndNbr, 0)
				CnfgSnd23Prm.Snd3Table((2 * SndNbr) + 1) = SndTable(3, SndNbr, 1)
			Next SndNbr
			
			FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
			FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
			FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)
			
			Dim LclSndNamString() As Byte = StrToChr(MskdTxtBx_SndName_Snd4.Text)
			For SndNbr = 0 To LclSndNamString.Length - 1
				CnfgSnd23Prm.Snd3NameStr(SndNbr) = LclSndNamString(SndNbr)
			Next SndNbr
			
			Dim LclSndLowAlrmString() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
			For SndNbr = 0 To LclSndLowAlrmString.Length - 1
				CnfgSnd23Prm.Snd3LowAlrmStr(SndNbr) = LclSndLowAlrmString(SndNbr)
			Next SndNbr
			
			Dim LclSndHighAlrmString() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
			For SndNbr = 0 To LclSndHighAlrmString.Length - 1
				CnfgSnd23Prm.Snd3HighAlrmStr(SndNbr) = LclSndHighAlrmString(SndNbr)
			Next SndNbr
		Catch excep As System.Exception
			MsgBox("GetPageSnd4Config() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub
	
	'Config Get IOControl Page Snd5
	Private Sub GetPageSnd5Config()
		' Sender 5 writes the Snd4 fields of CnfgSnd45Prm and reads SndTable row block 4.
		Try
			Dim SndNbr As Integer
			Dim LclSndPar As SndTypDataPars
			LclSndPar.SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
			LclSndPar.UnUsed = 0
			LclSndPar.AlarmLvl = CmbBx_AlrmTyp_Snd5.SelectedIndex
			LclSndPar.AlarmHnd = CmbBx_AlrmHndl_Snd5.SelectedIndex
			LclSndPar.AlarmOpn = CmbBx_OpnAlrm_Snd5.SelectedIndex
			If ChckBx_LowAlrmEnb_Snd5.Checked = True Then
				LclSndPar.LoAlrm = 1
				' The same times-ten Short conversion applies. A value of 3276.8 would give 32768,
				' overflow, and end the routine in the Catch.
				CnfgSnd45Prm.Snd4LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd5.Value * 10)
			Else
				LclSndPar.LoAlrm = 0
				CnfgSnd45Prm.Snd4LowAlrmLim = 0
			End If
			If ChckBx_LowWarnEnb_Snd5.Checked = True Then
				LclSndPar.LoWarn = 1
				CnfgSnd45Prm.Snd4LowWarnLim = CShort(NumUpDwn_LowWarn_Snd5.Value * 10)
			Else
				LclSndPar.LoWarn = 0
				CnfgSnd45Prm.Snd4LowWarnLim = 0
			End If
			If ChckBx_HighAlrmEnb_Snd5.Checked = True Then
				LclSndPar.HiAlrm = 1
				CnfgSnd45Prm.Snd4HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd5.Value * 10)
			Else
				LclSndPar.HiAlrm = 0
				CnfgSnd45Prm.Snd4HighAlrmLim = 0
			End If
			If ChckBx_HighWarnEnb_Snd5.Checked = True Then
				LclSndPar.HiWarn = 1
				CnfgSnd45Prm.Snd4HighWarnLim = CShort(NumUpDwn_HighWarn_Snd5.Value * 10)
			Else
				LclSndPar.HiWarn = 0
				CnfgSnd45Prm.Snd4HighWarnLim = 0
			End If
			' Snd4TypParam is the packed combination of sender 5's combos and enable flags.
			CnfgSnd45Prm.Snd4TypParam = RevParseSndData(LclSndPar)
			
			' The last row block of SndTable is flattened into Snd4Table as 16 adjacent pairs.
			For SndNbr = 0 To 15
				CnfgSnd45Prm.Snd4Table(2 * SndNbr) = SndTable(4, SndNbr, 0)
				CnfgSnd45Prm.Snd4Table((2 * SndNbr) + 1) = SndTable(4, SndNbr, 1)
			Next SndNbr
			
			' The three sender 5 strings are pre-filled before their new text is copied in.
			FlushToChr(CnfgSnd45Prm.Snd4NameStr, " "c)
			FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " "c)
			FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " "c)
			
			Dim LclSndNamString() As Byte = StrToChr(MskdTxtBx_SndName_Snd5.Text)
			For SndNbr = 0 To LclSndNamString.Length - 1
				CnfgSnd45Prm.Snd4NameStr(SndNbr) = LclSndNamString(SndNbr)
			Next SndNbr
			
			Dim LclSndLowAlrmString() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd5.Text)
			For SndNbr = 0 To LclSndLowAlrmString.Length - 1
				CnfgSnd45Prm.Snd4LowAlrmStr(SndNbr) = LclSndLowAlrmString(SndNbr)
			Next SndNbr
			
			' The high alarm text for sender 5 is copied last. Any earlier exception leaves it
			' unchanged from FlushToChr.
			Dim LclSndHighAlrmString() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd5.Text)
			For SndNbr = 0 To LclSndHighAlrmString.Length - 1
				CnfgSnd45Prm.Snd4HighAlrmStr(SndNbr) = LclSndHighAlrmString(SndNbr)
			Next SndNbr
		Catch excep As System.Exception
			' A caught error shows this routine's name and the exception message under the program
			' title, then returns normally to the caller.
			MsgBox("GetPageSnd5Config() : ---> " & excep.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
		End Try
	End Sub

#End Region
	
End Class
End Namespace
