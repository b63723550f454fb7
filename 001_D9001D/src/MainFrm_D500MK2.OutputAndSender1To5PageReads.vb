' Copies the current state of the configuration page controls into shared form-level parameter
' structures. Output and LED combo box selections go into CnfgIOPrm. The settings of five Snd
' pages go into CnfgSnd01Prm, CnfgSnd23Prm and CnfgSnd45Prm: type and alarm choices, four limits,
' a 16-row table and three text labels, with two pages per structure except the fifth. Each method
' only reads controls and writes its own fields, returning nothing, so the methods need no fixed
' call order among themselves. Each method runs its work inside a Try whose Catch never shows
' anything, so a failure ends that method midway and keeps the fields it had already written.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting
Imports System


Namespace D9001D
Partial Public Class MainFrm_D500MK2
	Inherits System.Windows.Forms.Form
	
	
    '' ----------------  GET Page() STD OUTPUT CONFIGURATION PARAMETERS --------------

    Private Sub GetPageStdOutConfig()
        ' SelectedIndex is stored as it is, so a combo box with nothing selected puts -1 into its
        ' slot. Slots 0 to 7 take outputs 01 to 08, one slot per output number minus one.
        Try
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex
            CnfgIOPrm.DigOUTParam(4) = CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex
            CnfgIOPrm.DigOUTParam(5) = CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex
            CnfgIOPrm.DigOUTParam(6) = CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex
            CnfgIOPrm.DigOUTParam(7) = CmbBx_Cnfg_Fnc_DigOUT08.SelectedIndex

        Catch ex As Exception
            ' The condition is the constant False, so the message box is never shown and the
            ' exception is dropped. Slots assigned before the failure keep their new values, and
            ' later slots keep whatever they held before.
            If (False) Then
                MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    '' ----------------  GET Page() EXTENDED OUTPUT CONFIGURATION PARAMETERS --------------

    Private Sub GetPageExtOutConfig()
        ' Continues the numbering of GetPageStdOutConfig: outputs 09 to 40 fill slots 8 to 39,
        ' again at output number minus one.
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
            ' This slot's index comes from HarmChnIxMax rather than a literal. The DigOUT20
            ' selection lands wherever that constant points, so changing the constant moves this
            ' write.
            CnfgIOPrm.DigOUTParam(HarmChnIxMax) = CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex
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

        Catch ex As Exception
            ' Reporting is suppressed the same way as in GetPageStdOutConfig. An index outside
            ' DigOUTParam would stop the copy at that line, leaving the remaining slots unchanged.
            If (False) Then
                MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    '' ----------------  GET Page() LED OUT CONFIGURATION PARAMETERS --------------

    Private Sub GetPageLedOutConfig()
        ' The four LED combo boxes fill LEDParam slots 0 to 3 in the same direct way, and -1 again
        ' means no selection.
        Try
            CnfgIOPrm.LEDParam(0) = CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex
            CnfgIOPrm.LEDParam(1) = CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex
            CnfgIOPrm.LEDParam(2) = CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex
            CnfgIOPrm.LEDParam(3) = CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex
        Catch ex As Exception
            If (False) Then
                MsgBox("GetPageLedOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    '' -------------------  GET Page() 8 PARAMETERS of SND#1 ---------------

    Private Sub GetPageSnd1Config()
        Dim j As Integer
        ' SndTypPars gathers the page's choices field by field and is packed into one UInt16
        ' further down. UnUsed is set to 0 explicitly, so that field always goes to
        ' RevParseSndData as zero.
        Dim SndTypPars As SndTypDataPars
        Dim SndTypParRev As UInt16
        Dim MyNamChrAry() As Byte
        ' ex is declared here, and the Catch clause at the end reuses this local variable instead
        ' of declaring its own.
        Dim ex As Exception
        Dim toreturn As Boolean

        Try
            SndTypPars.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            SndTypPars.UnUsed = 0
            SndTypPars.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SndTypPars.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SndTypPars.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

            ' All four limits follow one pattern. The enable check box sets a 0 or 1 flag in
            ' SndTypPars, and the limit itself is stored only when enabled, otherwise it is forced
            ' to 0. The up-down value is multiplied by 10 before the Int16 conversion, so 12.5 is
            ' stored as 125.
            If (ChckBx_LowAlrmEnb_Snd1.Checked = True) Then
                SndTypPars.LoAlrm = 1
                ' Convert.ToInt16 on a Decimal rounds half to even, so 2.35 becomes 23.5 and then
                ' 24. A product above 32767 or below -32768 throws OverflowException, which the
                ' Catch swallows, so every later field of this method keeps its old value.
                CnfgSnd01Prm.Snd0LowAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowAlrm_Snd1.Value, 10))
            Else
                SndTypPars.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd1.Checked = True) Then
                SndTypPars.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowWarn_Snd1.Value, 10))
            Else
                SndTypPars.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd1.Checked = True) Then
                SndTypPars.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighAlrm_Snd1.Value, 10))
            Else
                SndTypPars.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd1.Checked = True) Then
                SndTypPars.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighWarn_Snd1.Value, 10))
            Else
                SndTypPars.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If

            ' The gathered flags and selections are passed to RevParseSndData. Its UInt16 result
            ' is the only place where this page's type and alarm options are stored in the
            ' structure.
            SndTypParRev = RevParseSndData(SndTypPars)

            CnfgSnd01Prm.Snd0TypParam = SndTypParRev

            ' SndTable's 16 two-column rows for page 1 (first index 0) are interleaved into a flat
            ' 32-entry array. Row j goes to positions 2j and 2j+1, so row 3 fills positions 6 and
            ' 7. SndTable is only read here and must already hold the page's rows.
            For j = 0 To 15
                CnfgSnd01Prm.Snd0Table((2 * j)) = SndTable(0, j, 0)
                CnfgSnd01Prm.Snd0Table((2 * j) + 1) = SndTable(0, j, 1)
            Next

            ' The three text buffers go through FlushToChr with a space before copying. The loops
            ' below only write positions 0 to the text length minus one and leave every later
            ' position as it was.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " ")
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " ")
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " ")

            ' StrToChr turns the masked text box content into bytes. If that array is empty, the
            ' loop does not run. If it is longer than Snd0NameStr, the write past the end throws,
            ' and the two alarm labels below are not copied.
            MyNamChrAry = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd01Prm.Snd0NameStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd01Prm.Snd0LowAlrmStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd01Prm.Snd0HighAlrmStr(j) = MyNamChrAry(j)
            Next

        Catch ex
            ' toreturn is set to False right before the test, so this message box never appears
            ' either.
            toreturn = False
            If (toreturn = True) Then
                MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub 'GetPageSnd1Config

    '' ----------------  GET Page() 8 PARAMETERS of SND#2 --------------

    Private Sub GetPageSnd2Config()
        Dim j As Integer
        Dim SndTypPars As SndTypDataPars
        Dim SndTypParRev As UInt16
        Dim MyNamChrAry() As Byte
        Dim ex As Exception
        Dim toreturn As Boolean

        ' Page 2 follows the same steps as GetPageSnd1Config. Its values go to the Snd1 fields of
        ' CnfgSnd01Prm, so a page number is one above the stored field number.
        Try
            SndTypPars.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SndTypPars.UnUsed = 0
            SndTypPars.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndTypPars.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndTypPars.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                SndTypPars.LoAlrm = 1
                ' A disabled limit is written as 0, so a stored 0 can mean either disabled or an
                ' enabled limit of 0. Only the LoAlrm flag inside the packed word tells the two
                ' apart.
                CnfgSnd01Prm.Snd1LowAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowAlrm_Snd2.Value, 10))
            Else
                SndTypPars.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                SndTypPars.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowWarn_Snd2.Value, 10))
            Else
                SndTypPars.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                SndTypPars.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighAlrm_Snd2.Value, 10))
            Else
                SndTypPars.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                SndTypPars.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighWarn_Snd2.Value, 10))
            Else
                SndTypPars.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' The flags set above must all be assigned before this call, because RevParseSndData
            ' receives the whole SndTypPars at once.
            SndTypParRev = RevParseSndData(SndTypPars)

            CnfgSnd01Prm.Snd1TypParam = SndTypParRev

            ' First index 1 of SndTable belongs to page 2, keeping the same page-minus-one rule as
            ' the stored fields.
            For j = 0 To 15
                CnfgSnd01Prm.Snd1Table((2 * j)) = SndTable(1, j, 0)
                CnfgSnd01Prm.Snd1Table((2 * j) + 1) = SndTable(1, j, 1)
            Next

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " ")
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " ")
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " ")

            ' Each of the three copies depends only on its own text length and its target buffer
            ' size. A failure in one copy skips the copies after it.
            MyNamChrAry = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd01Prm.Snd1NameStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd01Prm.Snd1LowAlrmStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd01Prm.Snd1HighAlrmStr(j) = MyNamChrAry(j)
            Next

        Catch ex
            toreturn = False
            If (toreturn = True) Then
                MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub 'GetPageSnd2Config


    '' ----------------  GET Page() 8 PARAMETERS of SND#3 --------------

    Private Sub GetPageSnd3Config()
        Dim j As Integer
        Dim SndTypPars As SndTypDataPars
        Dim SndTypParRev As UInt16
        Dim MyNamChrAry() As Byte
        Dim ex As Exception
        Dim toreturn As Boolean

        ' Page 3 moves to the second structure, CnfgSnd23Prm, and uses its Snd2 fields. The steps
        ' match GetPageSnd1Config.
        Try
            SndTypPars.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SndTypPars.UnUsed = 0
            SndTypPars.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SndTypPars.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SndTypPars.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd3.Checked = True) Then
                SndTypPars.LoAlrm = 1
                ' With the check box ticked and 4.0 in the up-down control, 4.0 times 10 gives 40,
                ' which is stored in Snd2LowAlrmLim.
                CnfgSnd23Prm.Snd2LowAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowAlrm_Snd3.Value, 10))
            Else
                SndTypPars.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd3.Checked = True) Then
                SndTypPars.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowWarn_Snd3.Value, 10))
            Else
                SndTypPars.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd3.Checked = True) Then
                SndTypPars.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighAlrm_Snd3.Value, 10))
            Else
                SndTypPars.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd3.Checked = True) Then
                SndTypPars.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighWarn_Snd3.Value, 10))
            Else
                SndTypPars.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            SndTypParRev = RevParseSndData(SndTypPars)

            CnfgSnd23Prm.Snd2TypParam = SndTypParRev

            ' SndTable first index 2 holds page 3. With j running 0 to 15, the writes reach
            ' positions 0 through 31 of Snd2Table.
            For j = 0 To 15
                CnfgSnd23Prm.Snd2Table((2 * j)) = SndTable(2, j, 0)
                CnfgSnd23Prm.Snd2Table((2 * j) + 1) = SndTable(2, j, 1)
            Next

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " ")

            ' The name is copied first, so a name longer than its buffer also prevents both alarm
            ' labels of page 3 from being written.
            MyNamChrAry = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd23Prm.Snd2NameStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd23Prm.Snd2LowAlrmStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd23Prm.Snd2HighAlrmStr(j) = MyNamChrAry(j)
            Next

        Catch ex
            toreturn = False
            If (toreturn = True) Then
                MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub 'GetPageSnd3Config

    '' ----------------  GET Page() 8 PARAMETERS of SND#4 --------------

    Private Sub GetPageSnd4Config()
        Dim j As Integer
        Dim SndTypPars As SndTypDataPars
        Dim SndTypParRev As UInt16
        Dim MyNamChrAry() As Byte
        Dim ex As Exception
        Dim toreturn As Boolean

        ' Page 4 uses the Snd3 fields of CnfgSnd23Prm and SndTable first index 3, sharing that
        ' structure with page 3.
        Try
            SndTypPars.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
            SndTypPars.UnUsed = 0
            SndTypPars.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
            SndTypPars.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
            SndTypPars.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd4.Checked = True) Then
                SndTypPars.LoAlrm = 1
                CnfgSnd23Prm.Snd3LowAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowAlrm_Snd4.Value, 10))
            Else
                SndTypPars.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd4.Checked = True) Then
                SndTypPars.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowWarn_Snd4.Value, 10))
            Else
                SndTypPars.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd4.Checked = True) Then
                SndTypPars.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighAlrm_Snd4.Value, 10))
            Else
                SndTypPars.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If

            ' High warning is handled last. Its flag and limit follow the same enable rule as the
            ' other three, and all four flags are set before packing.
            If (ChckBx_HighWarnEnb_Snd4.Checked = True) Then
                SndTypPars.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighWarn_Snd4.Value, 10))
            Else
                SndTypPars.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If

            SndTypParRev = RevParseSndData(SndTypPars)

            CnfgSnd23Prm.Snd3TypParam = SndTypParRev

            For j = 0 To 15
                CnfgSnd23Prm.Snd3Table((2 * j)) = SndTable(3, j, 0)
                CnfgSnd23Prm.Snd3Table((2 * j) + 1) = SndTable(3, j, 1)
            Next

            ' FlushToChr runs after the table copy but before the text copies. The texts must be
            ' written second, or the flush would overwrite them.
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " ")

            MyNamChrAry = StrToChr(MskdTxtBx_SndName_Snd4.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd23Prm.Snd3NameStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd23Prm.Snd3LowAlrmStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd23Prm.Snd3HighAlrmStr(j) = MyNamChrAry(j)
            Next

        Catch ex
            toreturn = False
            If (toreturn = True) Then
                MsgBox("GetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub 'GetPageSnd4Config

    '' ----------------  GET Page() 8 PARAMETERS of SND#5 --------------

    Private Sub GetPageSnd5Config()
        Dim j As Integer
        Dim SndTypPars As SndTypDataPars
        Dim SndTypParRev As UInt16
        Dim MyNamChrAry() As Byte
        Dim ex As Exception
        Dim toreturn As Boolean

        ' Page 5 is the only page stored in CnfgSnd45Prm, in its Snd4 fields, and it reads
        ' SndTable first index 4.
        Try
            SndTypPars.SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
            SndTypPars.UnUsed = 0
            SndTypPars.AlarmLvl = CmbBx_AlrmTyp_Snd5.SelectedIndex
            SndTypPars.AlarmHnd = CmbBx_AlrmHndl_Snd5.SelectedIndex
            SndTypPars.AlarmOpn = CmbBx_OpnAlrm_Snd5.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd5.Checked = True) Then
                SndTypPars.LoAlrm = 1
                ' As on the other pages, an up-down value whose scaled product falls outside the
                ' Int16 range throws here. The packed word, table and texts of page 5 then keep
                ' their previous contents.
                CnfgSnd45Prm.Snd4LowAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowAlrm_Snd5.Value, 10))
            Else
                SndTypPars.LoAlrm = 0
                CnfgSnd45Prm.Snd4LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd5.Checked = True) Then
                SndTypPars.LoWarn = 1
                CnfgSnd45Prm.Snd4LowWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_LowWarn_Snd5.Value, 10))
            Else
                SndTypPars.LoWarn = 0
                CnfgSnd45Prm.Snd4LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd5.Checked = True) Then
                SndTypPars.HiAlrm = 1
                CnfgSnd45Prm.Snd4HighAlrmLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighAlrm_Snd5.Value, 10))
            Else
                SndTypPars.HiAlrm = 0
                CnfgSnd45Prm.Snd4HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd5.Checked = True) Then
                SndTypPars.HiWarn = 1
                CnfgSnd45Prm.Snd4HighWarnLim = Convert.ToInt16(Decimal.Multiply(NumUpDwn_HighWarn_Snd5.Value, 10))
            Else
                SndTypPars.HiWarn = 0
                CnfgSnd45Prm.Snd4HighWarnLim = 0
            End If

            ' The packed result replaces Snd4TypParam completely, so every flag and selection for
            ' page 5 comes from the current controls.
            SndTypParRev = RevParseSndData(SndTypPars)

            CnfgSnd45Prm.Snd4TypParam = SndTypParRev

            For j = 0 To 15
                CnfgSnd45Prm.Snd4Table((2 * j)) = SndTable(4, j, 0)
                CnfgSnd45Prm.Snd4Table((2 * j) + 1) = SndTable(4, j, 1)
            Next

            FlushToChr(CnfgSnd45Prm.Snd4NameStr, " ")
            FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " ")
            FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " ")

            ' Bytes of the text are written from position 0 upward over the space-filled buffer,
            ' and positions beyond the text stay as FlushToChr left them.
            MyNamChrAry = StrToChr(MskdTxtBx_SndName_Snd5.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd45Prm.Snd4NameStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_LowAlrm_Snd5.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd45Prm.Snd4LowAlrmStr(j) = MyNamChrAry(j)
            Next

            MyNamChrAry = StrToChr(MskdTxtBx_HighAlrm_Snd5.Text)
            For j = 0 To (MyNamChrAry.Length - 1)
                CnfgSnd45Prm.Snd4HighAlrmStr(j) = MyNamChrAry(j)
            Next

        Catch ex
            ' As in the other pages, the message box is never shown, and the exception is not
            ' passed on to the caller.
            toreturn = False
            If (toreturn = True) Then
                MsgBox("GetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub 'GetPageSnd5Config

End Class
End Namespace
