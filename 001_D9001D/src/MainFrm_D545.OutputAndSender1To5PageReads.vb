' Copies the settings shown on the form's pages into configuration structures: the standard and
' extension output pages and the LED page fill the DigOUTParam and LEDParam arrays of CnfgIOPrm,
' and pages Snd1 to Snd5 fill the Snd0 to Snd4 fields of CnfgSnd01Prm, CnfgSnd23Prm and
' CnfgSnd45Prm. Each method reads only its own page's controls and writes its own slots or fields,
' so the methods do not depend on each other's order. The Snd page methods also read the shared
' SndTable, one row per page. In every method an exception ends the copy early without reaching
' the caller, leaving the target partly updated.
Option Strict Off
Option Explicit On

Imports COMM_Processor.PortIOModul

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the first eight DigOUTParam slots from the standard output page; the slot index is the
    ''' control number minus one, so DigOUT01 goes to slot 0 and DigOUT08 to slot 7.
    ''' </summary>
    Private Sub GetPageStdOutConfig()
        Try

            ' SelectedIndex is -1 when a combo box has no selection, and it is stored unchanged
            ' unless the element type cannot hold it; then the runtime conversion allowed by
            ' Option Strict Off throws and the Catch ends the method.
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex

            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex

            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex

            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex

            CnfgIOPrm.DigOUTParam(4) = CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex

            CnfgIOPrm.DigOUTParam(5) = CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex

            CnfgIOPrm.DigOUTParam(6) = CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex

            CnfgIOPrm.DigOUTParam(7) = CmbBx_Cnfg_Fnc_DigOUT08.SelectedIndex

        Catch ex As Exception
            If (False) Then MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Leaving here keeps any slot already assigned in this call at its new value and every
            ' later slot at its old value.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Continues the numbering of GetPageStdOutConfig for the extension page: DigOUT09 through
    ''' DigOUT40 fill slots 8 through 39, still control number minus one, so DigOUT25 goes to slot
    ''' 24.
    ''' </summary>
    Private Sub GetPageExtOutConfig()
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

            ' Slot 39 is the highest written by either output page, so DigOUTParam needs at least
            ' 40 elements for this method to reach its last assignment.
            CnfgIOPrm.DigOUTParam(39) = CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex

        Catch ex As Exception
            If (False) Then MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' A failure at any slot stops the copy there: lower slots of this page are updated,
            ' higher ones keep their previous values.
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Copies the four LED combo boxes into LEDParam slots 0 to 3 by the same
    ''' control-number-minus-one rule; LEDParam is a separate array, so this page never touches the
    ''' DigOUTParam slots.
    ''' </summary>
    Private Sub GetPageLedOutConfig()
        Try

            CnfgIOPrm.LEDParam(0) = CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex

            CnfgIOPrm.LEDParam(1) = CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex

            CnfgIOPrm.LEDParam(2) = CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex

            CnfgIOPrm.LEDParam(3) = CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex
        Catch ex As Exception
            If (False) Then MsgBox("GetPageLedOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Collects the whole Snd1 page into the Snd0 fields of CnfgSnd01Prm: the combo boxes and
    ''' enable check boxes are staged in a SndTypDataPars value that is turned into one UInt16 type
    ''' parameter, the four limits are scaled by ten, sixteen pairs from SndTable are flattened, and
    ''' three texts are copied as bytes.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Dim Ix As Int32
        Dim SndTyp As UInt16
        ' SbPrmsStr is only a local staging value; it reaches CnfgSnd01Prm solely through the
        ' result of RevParseSndData.
        Dim SbPrmsStr As SndTypDataPars
        Dim StrAsBytArr() As Byte
        Dim ErrStr As Exception
        ' UseSnd is reused in turn for each of the four enable check boxes.
        Dim UseSnd As Boolean
        Try
            'Get The Parameter Value.
            SbPrmsStr.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' UnUsed is set to 0 explicitly so that field contributes a fixed value to
            ' RevParseSndData.
            SbPrmsStr.UnUsed = 0
            ' The alarm combo boxes are stored by item position, not by text, so reordering their
            ' items changes the values written.
            SbPrmsStr.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SbPrmsStr.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SbPrmsStr.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            ' Each enable check box decides two things together: the 1 or 0 flag in SbPrmsStr, and
            ' whether the limit gets the scaled control value or 0; a disabled limit is written as
            ' 0 whatever its control shows.
            UseSnd = ChckBx_LowAlrmEnb_Snd1.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoAlrm = 1
                ' NumericUpDown.Value is a Decimal, so the limit is multiplied by 10 before the
                ' implicit conversion: 12.5 becomes 125; digits past the first decimal place
                ' survive only if the field's type can hold fractions.
                CnfgSnd01Prm.Snd0LowAlrmLim = NumUpDwn_LowAlrm_Snd1.Value * 10
            Else
                SbPrmsStr.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            UseSnd = ChckBx_LowWarnEnb_Snd1.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = NumUpDwn_LowWarn_Snd1.Value * 10
            Else
                SbPrmsStr.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            UseSnd = ChckBx_HighAlrmEnb_Snd1.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = NumUpDwn_HighAlrm_Snd1.Value * 10
            Else
                SbPrmsStr.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            UseSnd = ChckBx_HighWarnEnb_Snd1.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = NumUpDwn_HighWarn_Snd1.Value * 10
            Else
                SbPrmsStr.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If
            ' This call must come after all four check box blocks, because it reads the finished
            ' SbPrmsStr; its UInt16 result becomes the Snd0 type parameter.
            SndTyp = RevParseSndData(SbPrmsStr)
            CnfgSnd01Prm.Snd0TypParam = SndTyp
            ' Flattens row 0 of SndTable, the row for the Snd1 page, into 32 consecutive entries,
            ' two per point: for Ix = 3, SndTable(0, 3, 0) and SndTable(0, 3, 1) go to positions 6
            ' and 7.
            For Ix = 0 To 15
                CnfgSnd01Prm.Snd0Table(Ix * 2) = SndTable(0, Ix, 0)
                CnfgSnd01Prm.Snd0Table((Ix * 2) + 1) = SndTable(0, Ix, 1)
            Next Ix
            ' FlushToChr is applied to the three byte fields with a space before any copy; the
            ' loops below write only as many bytes as the new text has, so every byte past that
            ' length is whatever FlushToChr left there.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)
            ' StrToChr's bytes are copied from index 0; an empty result copies nothing because the
            ' loop runs 0 To -1, while a result longer than Snd0NameStr throws at the first index
            ' past its end.
            StrAsBytArr = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd01Prm.Snd0NameStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            ' Runs only if the name copy finished, so a too-long name leaves this field and the
            ' next one as FlushToChr left them.
            StrAsBytArr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
        Catch ErrStr
            UseSnd = False
            If (UseSnd) Then MsgBox("GetPageSnd1Config() : ---> " & ErrStr.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' By this point the type parameter, limits and table may already hold the new values
            ' even though a later text copy failed; nothing signals the partial update to the
            ' caller.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetPageSnd1Config for the Snd2 page, written to the Snd1 fields of
    ''' CnfgSnd01Prm, so pages 1 and 2 share one structure and differ only in the field prefix.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Dim Ix As Int32
        Dim SndTyp As UInt16
        Dim SbPrmsStr As SndTypDataPars
        Dim StrAsBytArr() As Byte
        Dim ErrStr As Exception
        Dim UseSnd As Boolean
        Try
            'Get The Parameter Value.
            SbPrmsStr.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SbPrmsStr.UnUsed = 0
            SbPrmsStr.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SbPrmsStr.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SbPrmsStr.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
            UseSnd = ChckBx_LowAlrmEnb_Snd2.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoAlrm = 1
                ' Same scaling as every Snd page: a low alarm of 3.0 is stored as 30, and an
                ' unchecked box stores 0.
                CnfgSnd01Prm.Snd1LowAlrmLim = NumUpDwn_LowAlrm_Snd2.Value * 10
            Else
                SbPrmsStr.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            UseSnd = ChckBx_LowWarnEnb_Snd2.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = NumUpDwn_LowWarn_Snd2.Value * 10
            Else
                SbPrmsStr.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            UseSnd = ChckBx_HighAlrmEnb_Snd2.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = NumUpDwn_HighAlrm_Snd2.Value * 10
            Else
                SbPrmsStr.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            UseSnd = ChckBx_HighWarnEnb_Snd2.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = NumUpDwn_HighWarn_Snd2.Value * 10
            Else
                SbPrmsStr.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If
            ' The four flags set above must be complete before this call turns them into the Snd1
            ' type parameter.
            SndTyp = RevParseSndData(SbPrmsStr)
            CnfgSnd01Prm.Snd1TypParam = SndTyp
            ' Row 1 of SndTable belongs to the Snd2 page; each page reads the row one below its
            ' own page number.
            For Ix = 0 To 15
                CnfgSnd01Prm.Snd1Table(Ix * 2) = SndTable(1, Ix, 0)
                CnfgSnd01Prm.Snd1Table((Ix * 2) + 1) = SndTable(1, Ix, 1)
            Next Ix
            ' Spaces are applied before the copies so a shorter new name does not leave copied
            ' bytes of a longer earlier one.
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)
            ' A text longer than Snd1NameStr throws here and skips both alarm text copies below.
            StrAsBytArr = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd01Prm.Snd1NameStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
        Catch ErrStr
            UseSnd = False
            If (UseSnd) Then MsgBox("GetPageSnd2Config() : ---> " & ErrStr.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Ending here leaves the fields written before the failure updated and the rest
            ' unchanged.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Snd3 page, writing the Snd2 fields of CnfgSnd23Prm and reading row 2 of
    ''' SndTable; every index and field digit it uses is one below the page number.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Dim Ix As Int32
        Dim SndTyp As UInt16
        Dim SbPrmsStr As SndTypDataPars
        Dim StrAsBytArr() As Byte
        Dim ErrStr As Exception
        Dim UseSnd As Boolean
        Try
            'Get The Parameter Value.
            SbPrmsStr.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SbPrmsStr.UnUsed = 0
            SbPrmsStr.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SbPrmsStr.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SbPrmsStr.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
            UseSnd = ChckBx_LowAlrmEnb_Snd3.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoAlrm = 1
                ' The enabled low alarm is stored times ten, for example 7.5 as 75; otherwise 0.
                CnfgSnd23Prm.Snd2LowAlrmLim = NumUpDwn_LowAlrm_Snd3.Value * 10
            Else
                SbPrmsStr.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            UseSnd = ChckBx_LowWarnEnb_Snd3.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = NumUpDwn_LowWarn_Snd3.Value * 10
            Else
                SbPrmsStr.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            UseSnd = ChckBx_HighAlrmEnb_Snd3.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = NumUpDwn_HighAlrm_Snd3.Value * 10
            Else
                SbPrmsStr.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            UseSnd = ChckBx_HighWarnEnb_Snd3.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = NumUpDwn_HighWarn_Snd3.Value * 10
            Else
                SbPrmsStr.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If
            ' RevParseSndData sees the flags of this page only, since SbPrmsStr is rebuilt in
            ' every call.
            SndTyp = RevParseSndData(SbPrmsStr)
            CnfgSnd23Prm.Snd2TypParam = SndTyp
            ' Positions 0 to 31 of Snd2Table receive the pairs of row 2, interleaved as in the
            ' other pages.
            For Ix = 0 To 15
                CnfgSnd23Prm.Snd2Table(Ix * 2) = SndTable(2, Ix, 0)
                CnfgSnd23Prm.Snd2Table((Ix * 2) + 1) = SndTable(2, Ix, 1)
            Next Ix
            ' Each of the three byte fields gets FlushToChr before its copy, so unused trailing
            ' bytes are not left from an earlier text.
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)
            ' The name is copied before the alarm texts, so a name that is too long leaves both
            ' alarm texts as FlushToChr set them.
            StrAsBytArr = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd23Prm.Snd2NameStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
        Catch ErrStr
            UseSnd = False
            If (UseSnd) Then MsgBox("GetPageSnd3Config() : ---> " & ErrStr.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' A failure here leaves CnfgSnd23Prm with Snd2 fields partly updated.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Snd4 page, writing the Snd3 fields of CnfgSnd23Prm and reading row 3 of
    ''' SndTable, so CnfgSnd23Prm is filled by pages 3 and 4 together.
    ''' </summary>
    Private Sub GetPageSnd4Config()
        Dim Ix As Int32
        Dim SndTyp As UInt16
        Dim SbPrmsStr As SndTypDataPars
        Dim StrAsBytArr() As Byte
        Dim ErrStr As Exception
        Dim UseSnd As Boolean
        Try
            'Get The Parameter Value.
            SbPrmsStr.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
            SbPrmsStr.UnUsed = 0
            SbPrmsStr.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
            SbPrmsStr.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
            SbPrmsStr.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex
            UseSnd = ChckBx_LowAlrmEnb_Snd4.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoAlrm = 1
                ' High or low, each enabled limit is the control value times ten; 0.1 becomes 1.
                CnfgSnd23Prm.Snd3LowAlrmLim = NumUpDwn_LowAlrm_Snd4.Value * 10
            Else
                SbPrmsStr.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If
            UseSnd = ChckBx_LowWarnEnb_Snd4.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = NumUpDwn_LowWarn_Snd4.Value * 10
            Else
                SbPrmsStr.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If
            UseSnd = ChckBx_HighAlrmEnb_Snd4.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = NumUpDwn_HighAlrm_Snd4.Value * 10
            Else
                SbPrmsStr.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If
            UseSnd = ChckBx_HighWarnEnb_Snd4.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = NumUpDwn_HighWarn_Snd4.Value * 10
            Else
                SbPrmsStr.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If
            ' Called only after all four limit blocks have set their flags in SbPrmsStr.
            SndTyp = RevParseSndData(SbPrmsStr)
            CnfgSnd23Prm.Snd3TypParam = SndTyp
            ' Ix runs 0 to 15, so Snd3Table needs 32 entries; a shorter array throws partway and
            ' skips the text copies.
            For Ix = 0 To 15
                CnfgSnd23Prm.Snd3Table(Ix * 2) = SndTable(3, Ix, 0)
                CnfgSnd23Prm.Snd3Table((Ix * 2) + 1) = SndTable(3, Ix, 1)
            Next Ix
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)
            ' Copy length follows the byte count from StrToChr, not the field's size.
            StrAsBytArr = StrToChr(MskdTxtBx_SndName_Snd4.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd23Prm.Snd3NameStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd23Prm.Snd3LowAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd23Prm.Snd3HighAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
        Catch ErrStr
            UseSnd = False
            If (UseSnd) Then MsgBox("GetPageSnd4Config() : ---> " & ErrStr.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any exception the Snd3 fields written so far keep their new values.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Snd5 page, writing the Snd4 fields of CnfgSnd45Prm and reading row 4 of
    ''' SndTable, the highest row any page here reads.
    ''' </summary>
    Private Sub GetPageSnd5Config()
        Dim Ix As Int32
        Dim SndTyp As UInt16
        Dim SbPrmsStr As SndTypDataPars
        Dim StrAsBytArr() As Byte
        Dim ErrStr As Exception
        Dim UseSnd As Boolean
        Try
            'Get The Parameter Value.
            SbPrmsStr.SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
            SbPrmsStr.UnUsed = 0
            SbPrmsStr.AlarmLvl = CmbBx_AlrmTyp_Snd5.SelectedIndex
            SbPrmsStr.AlarmHnd = CmbBx_AlrmHndl_Snd5.SelectedIndex
            SbPrmsStr.AlarmOpn = CmbBx_OpnAlrm_Snd5.SelectedIndex
            UseSnd = ChckBx_LowAlrmEnb_Snd5.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoAlrm = 1
                ' An unchecked low alarm box writes 0; a checked one writes the value times ten,
                ' so 20 becomes 200.
                CnfgSnd45Prm.Snd4LowAlrmLim = NumUpDwn_LowAlrm_Snd5.Value * 10
            Else
                SbPrmsStr.LoAlrm = 0
                CnfgSnd45Prm.Snd4LowAlrmLim = 0
            End If
            UseSnd = ChckBx_LowWarnEnb_Snd5.Checked
            If (UseSnd = True) Then
                SbPrmsStr.LoWarn = 1
                CnfgSnd45Prm.Snd4LowWarnLim = NumUpDwn_LowWarn_Snd5.Value * 10
            Else
                SbPrmsStr.LoWarn = 0
                CnfgSnd45Prm.Snd4LowWarnLim = 0
            End If
            UseSnd = ChckBx_HighAlrmEnb_Snd5.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiAlrm = 1
                CnfgSnd45Prm.Snd4HighAlrmLim = NumUpDwn_HighAlrm_Snd5.Value * 10
            Else
                SbPrmsStr.HiAlrm = 0
                CnfgSnd45Prm.Snd4HighAlrmLim = 0
            End If
            UseSnd = ChckBx_HighWarnEnb_Snd5.Checked
            If (UseSnd = True) Then
                SbPrmsStr.HiWarn = 1
                CnfgSnd45Prm.Snd4HighWarnLim = NumUpDwn_HighWarn_Snd5.Value * 10
            Else
                SbPrmsStr.HiWarn = 0
                CnfgSnd45Prm.Snd4HighWarnLim = 0
            End If
            ' The UInt16 returned here is the only trace of the combo box and flag settings in
            ' CnfgSnd45Prm.
            SndTyp = RevParseSndData(SbPrmsStr)
            CnfgSnd45Prm.Snd4TypParam = SndTyp
            ' SndTable's first dimension must reach index 4 for this loop to run; otherwise it
            ' throws on the first read.
            For Ix = 0 To 15
                CnfgSnd45Prm.Snd4Table(Ix * 2) = SndTable(4, Ix, 0)
                CnfgSnd45Prm.Snd4Table((Ix * 2) + 1) = SndTable(4, Ix, 1)
            Next Ix
            FlushToChr(CnfgSnd45Prm.Snd4NameStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " "c)
            ' A name text longer than Snd4NameStr throws here, leaving both alarm texts of this
            ' page as FlushToChr set them.
            StrAsBytArr = StrToChr(MskdTxtBx_SndName_Snd5.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd45Prm.Snd4NameStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_LowAlrm_Snd5.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd45Prm.Snd4LowAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
            StrAsBytArr = StrToChr(MskdTxtBx_HighAlrm_Snd5.Text)
            For Ix = 0 To StrAsBytArr.Length - 1
                CnfgSnd45Prm.Snd4HighAlrmStr(Ix) = StrAsBytArr(Ix)
            Next Ix
        Catch ErrStr
            UseSnd = False
            If (UseSnd) Then MsgBox("GetPageSnd5Config() : ---> " & ErrStr.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Ending here gives the caller no sign that the Snd4 fields were only partly written.
            Exit Sub
        End Try
    End Sub

End Class
End Namespace
