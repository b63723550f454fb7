' Copies the current state of the main form's configuration pages into shared parameter
' structures. Output and LED combo boxes go into CnfgIOPrm by list index. Each of the five Snd
' pages goes into one half of CnfgSnd01Prm, CnfgSnd23Prm or CnfgSnd45Prm, and the page number is
' one higher than the field prefix: page Snd1 fills the Snd0 fields and page Snd5 fills the Snd4
' fields. Every Snd method runs the same steps: it packs combo indices and enable flags through
' RevParseSndData, stores limits scaled by ten, flattens 16 rows of SndTable, then blanks and
' refills three fixed byte strings. None of the methods returns a value; each only writes fields,
' so it must run before its structure is read, and an exception inside any of them stops its copy
' at that point, with the earlier fields already written.
Option Explicit On
Imports System.Math
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "XXX - Main Menu Form : Page Config Prepare to Send Part 2"

#Region "Page Config Sub Reading Part 0"

    ''' <summary>
    ''' Stores the list index of each of the eight standard output combo boxes at the same position
    ''' in CnfgIOPrm.DigOUTParam, entries 0 to 7. A combo box with no selection gives SelectedIndex
    ''' -1, and that value is stored unchanged.
    ''' </summary>
    Private Sub GetPageStdOutConfig()
        Try
            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex
            CnfgIOPrm.DigOUTParam(4) = CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex
            CnfgIOPrm.DigOUTParam(5) = CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex
            CnfgIOPrm.DigOUTParam(6) = CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex
            CnfgIOPrm.DigOUTParam(7) = CmbBx_Cnfg_Fnc_DigOUT08.SelectedIndex
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageStdOutConfig() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Continues DigOUTParam from entry 8, so control number N always lands at index N - 1:
    ''' DigOUT09 goes to index 8 and DigOUT40 to index 39. Together with GetPageStdOutConfig this
    ''' fills 40 entries, so DigOUTParam needs at least 40 slots, or the first assignment past its
    ''' end throws and the rest of this method is skipped.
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

            ' The blank lines only split the 32 extended entries into groups; the index rule N - 1
            ' stays the same, so this group covers indices 16 to 31.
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
            CnfgIOPrm.DigOUTParam(39) = CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageExtOutConfig() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the four LED combo indices into CnfgIOPrm.LEDParam entries 0 to 3. LEDParam is a
    ''' separate array from DigOUTParam, so these indices start again at 0 rather than continuing
    ''' the output numbering.
    ''' </summary>
    Private Sub GetPageLedOutConfig()
        Try
            CnfgIOPrm.LEDParam(0) = CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex
            CnfgIOPrm.LEDParam(1) = CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex
            CnfgIOPrm.LEDParam(2) = CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex
            CnfgIOPrm.LEDParam(3) = CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageLedOutConfig() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Collects page Snd1 into the Snd0 fields of CnfgSnd01Prm and row 0 of SndTable. The same
    ''' structure also holds the Snd1 fields filled by GetPageSnd2Config; each method writes only
    ''' its own half, so the two can run in either order.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Dim MyBytStr() As Byte
        Dim MyStrLen As Integer
        Dim MyStrLen1 As Integer
        Dim MyStrLen2 As Integer
        ' Local holder for this page's type and alarm settings. It is filled member by member
        ' below and is handed to RevParseSndData only after every member this method sets has its
        ' value.
        Dim MySndPar As SndTypDataPars
        Dim IxChr As Integer
        Dim IxChr2 As Integer
        Try
            ' The three combo boxes pass their list index in directly, so each value's meaning
            ' depends on the order of items in its list; reordering the items changes what gets
            ' packed.
            MySndPar.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' UnUsed is always set to 0, so that member never carries page state into
            ' RevParseSndData.
            MySndPar.UnUsed = 0
            MySndPar.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            MySndPar.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            MySndPar.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

            ' Each of the four limits has an enable check box. When it is checked, the flag
            ' becomes 1 and the NumericUpDown value is stored. When it is unchecked, both the flag
            ' and the limit become 0 and the NumericUpDown value is ignored, so a disabled limit
            ' is always stored as zero.
            If (ChckBx_LowAlrmEnb_Snd1.Checked = True) Then
                MySndPar.LoAlrm = 1
                ' Limits are stored as Int16 in tenths, so 12.5 becomes 125. Convert.ToInt16
                ' rounds any remaining fraction to the nearest whole number, with halves going to
                ' the even one. It throws on results outside the Int16 range, roughly above 3276.7
                ' or below -3276.8, and such a throw skips the type value, the table and the
                ' strings that follow.
                CnfgSnd01Prm.Snd0LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd1.Value * 10)
            Else
                MySndPar.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd1.Checked = True) Then
                MySndPar.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd1.Value * 10)
            Else
                MySndPar.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd1.Checked = True) Then
                MySndPar.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd1.Value * 10)
            Else
                MySndPar.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd1.Checked = True) Then
                MySndPar.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd1.Value * 10)
            Else
                MySndPar.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If

            ' This runs only after all four enable flags are set, because RevParseSndData receives
            ' the whole MySndPar at once. Its result becomes the single type value for this page.
            CnfgSnd01Prm.Snd0TypParam = RevParseSndData(MySndPar)

            ' Flattens the 16 rows of SndTable for first index 0 into 32 entries, with column 0 at
            ' even positions and column 1 at odd positions; row 5, for example, goes to entries 10
            ' and 11.
            For IxChr = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * IxChr) = SndTable(0, IxChr, 0)
                CnfgSnd01Prm.Snd0Table(2 * IxChr + 1) = SndTable(0, IxChr, 1)
            Next IxChr

            ' FlushToChr is called with a space on each text field before that field is written,
            ' because the copy loops below write only as many bytes as the new text has. Bytes
            ' past that length keep whatever the flush left there.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ' The name text is converted by StrToChr and copied from index 0. An empty text gives
            ' length 0, so MyStrLen becomes -1, the loop body never runs, and the field stays as
            ' flushed.
            MyBytStr = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            MyStrLen = MyBytStr.Length - 1
            For IxChr = 0 To MyStrLen
                CnfgSnd01Prm.Snd0NameStr(IxChr) = MyBytStr(IxChr)
            Next IxChr

            ' The low and high alarm texts follow the same copy pattern with their own length
            ' variables. The copy is not cut to the destination size, so a byte array longer than
            ' the field raises an exception that the Catch takes, and any string after it stays as
            ' flushed.
            MyBytStr = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            MyStrLen1 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen1
                CnfgSnd01Prm.Snd0LowAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2

            ' MyBytStr is replaced by the new StrToChr result here, so nothing from the low alarm
            ' text carries over into the high alarm copy.
            MyBytStr = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            MyStrLen2 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen2
                CnfgSnd01Prm.Snd0HighAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageSnd1Config() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetPageSnd1Config, applied to page Snd2. It writes the Snd1 fields of
    ''' CnfgSnd01Prm and row 1 of SndTable, and leaves the Snd0 half untouched.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Dim MyBytStr() As Byte
        Dim MyStrLen As Integer
        Dim MyStrLen1 As Integer
        Dim MyStrLen2 As Integer
        Dim MySndPar As SndTypDataPars
        Dim IxChr As Integer
        Dim IxChr2 As Integer
        Try
            MySndPar.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            MySndPar.UnUsed = 0
            MySndPar.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            MySndPar.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            MySndPar.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd2.Checked = True) Then
                MySndPar.LoAlrm = 1
                ' Stored in tenths as on page Snd1, so 0.5 on the control is stored as 5; an
                ' unchecked box stores 0 whatever the control shows.
                CnfgSnd01Prm.Snd1LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd2.Value * 10)
            Else
                MySndPar.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd2.Checked = True) Then
                MySndPar.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd2.Value * 10)
            Else
                MySndPar.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd2.Checked = True) Then
                MySndPar.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd2.Value * 10)
            Else
                MySndPar.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd2.Checked = True) Then
                MySndPar.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd2.Value * 10)
            Else
                MySndPar.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' Packed only after the four flags above are final. The result goes to Snd1TypParam,
            ' following the field prefix that is one lower than the page number.
            CnfgSnd01Prm.Snd1TypParam = RevParseSndData(MySndPar)

            For IxChr = 0 To 15
                ' The first SndTable index 1 selects this page's rows; row 0 goes to entries 0 and
                ' 1, and row 15 to entries 30 and 31.
                CnfgSnd01Prm.Snd1Table(2 * IxChr) = SndTable(1, IxChr, 0)
                CnfgSnd01Prm.Snd1Table(2 * IxChr + 1) = SndTable(1, IxChr, 1)
            Next IxChr

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            MyBytStr = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            MyStrLen = MyBytStr.Length - 1
            For IxChr = 0 To MyStrLen
                CnfgSnd01Prm.Snd1NameStr(IxChr) = MyBytStr(IxChr)
            Next IxChr

            MyBytStr = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            MyStrLen1 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen1
                CnfgSnd01Prm.Snd1LowAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2

            MyBytStr = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            MyStrLen2 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen2
                CnfgSnd01Prm.Snd1HighAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageSnd2Config() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Page Snd3 starts the second structure. It fills the Snd2 fields of CnfgSnd23Prm and row 2 of
    ''' SndTable, using the same steps as the earlier Snd pages.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Dim MyBytStr() As Byte
        Dim MyStrLen As Integer
        Dim MyStrLen1 As Integer
        Dim MyStrLen2 As Integer
        Dim MySndPar As SndTypDataPars
        Dim IxChr As Integer
        Dim IxChr2 As Integer
        Try
            MySndPar.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            MySndPar.UnUsed = 0
            MySndPar.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            MySndPar.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            MySndPar.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd3.Checked = True) Then
                MySndPar.LoAlrm = 1
                ' Scaled by ten as on the other pages, so 100.0 is stored as 1000; an overflow
                ' here skips everything after it in this method.
                CnfgSnd23Prm.Snd2LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd3.Value * 10)
            Else
                MySndPar.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd3.Checked = True) Then
                MySndPar.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd3.Value * 10)
            Else
                MySndPar.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd3.Checked = True) Then
                MySndPar.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd3.Value * 10)
            Else
                MySndPar.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd3.Checked = True) Then
                MySndPar.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd3.Value * 10)
            Else
                MySndPar.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            ' Snd2TypParam receives the packed value for page Snd3, built from the flags set just
            ' above.
            CnfgSnd23Prm.Snd2TypParam = RevParseSndData(MySndPar)

            For IxChr = 0 To 15
                ' Row 2 of SndTable, flattened so that row entry i goes to positions 2 * i and 2 *
                ' i + 1.
                CnfgSnd23Prm.Snd2Table(2 * IxChr) = SndTable(2, IxChr, 0)
                CnfgSnd23Prm.Snd2Table(2 * IxChr + 1) = SndTable(2, IxChr, 1)
            Next IxChr

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

            MyBytStr = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            MyStrLen = MyBytStr.Length - 1
            For IxChr = 0 To MyStrLen
                CnfgSnd23Prm.Snd2NameStr(IxChr) = MyBytStr(IxChr)
            Next IxChr

            MyBytStr = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            MyStrLen1 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen1
                CnfgSnd23Prm.Snd2LowAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2

            MyBytStr = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            MyStrLen2 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen2
                CnfgSnd23Prm.Snd2HighAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageSnd3Config() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Page Snd4 fills the Snd3 fields of CnfgSnd23Prm and row 3 of SndTable. It shares that
    ''' structure with GetPageSnd3Config but never touches the Snd2 fields.
    ''' </summary>
    Private Sub GetPageSnd4Config()
        Dim MyBytStr() As Byte
        Dim MyStrLen As Integer
        Dim MyStrLen1 As Integer
        Dim MyStrLen2 As Integer
        Dim MySndPar As SndTypDataPars
        Dim IxChr As Integer
        Dim IxChr2 As Integer
        Try
            MySndPar.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
            MySndPar.UnUsed = 0
            MySndPar.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
            MySndPar.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
            MySndPar.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd4.Checked = True) Then
                MySndPar.LoAlrm = 1
                ' Same tenths rule; for example, -4.2 on the control is stored as -42.
                CnfgSnd23Prm.Snd3LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd4.Value * 10)
            Else
                MySndPar.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd4.Checked = True) Then
                MySndPar.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd4.Value * 10)
            Else
                MySndPar.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd4.Checked = True) Then
                MySndPar.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd4.Value * 10)
            Else
                MySndPar.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd4.Checked = True) Then
                MySndPar.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd4.Value * 10)
            Else
                MySndPar.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If

            ' Snd3TypParam holds the packed value for page Snd4.
            CnfgSnd23Prm.Snd3TypParam = RevParseSndData(MySndPar)

            For IxChr = 0 To 15
                ' Row 3 of SndTable is flattened into Snd3Table in the same even/odd layout as the
                ' other pages.
                CnfgSnd23Prm.Snd3Table(2 * IxChr) = SndTable(3, IxChr, 0)
                CnfgSnd23Prm.Snd3Table(2 * IxChr + 1) = SndTable(3, IxChr, 1)
            Next IxChr

            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)

            MyBytStr = StrToChr(MskdTxtBx_SndName_Snd4.Text)
            MyStrLen = MyBytStr.Length - 1
            For IxChr = 0 To MyStrLen
                CnfgSnd23Prm.Snd3NameStr(IxChr) = MyBytStr(IxChr)
            Next IxChr

            MyBytStr = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
            MyStrLen1 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen1
                CnfgSnd23Prm.Snd3LowAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2

            MyBytStr = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
            MyStrLen2 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen2
                CnfgSnd23Prm.Snd3HighAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageSnd4Config() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Page Snd5 fills the Snd4 fields of CnfgSnd45Prm and row 4 of SndTable. This is the last
    ''' SndTable row these methods read, and no method here writes any other field of CnfgSnd45Prm.
    ''' </summary>
    Private Sub GetPageSnd5Config()
        Dim MyBytStr() As Byte
        Dim MyStrLen As Integer
        Dim MyStrLen1 As Integer
        Dim MyStrLen2 As Integer
        Dim MySndPar As SndTypDataPars
        Dim IxChr As Integer
        Dim IxChr2 As Integer
        Try
            MySndPar.SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
            MySndPar.UnUsed = 0
            MySndPar.AlarmLvl = CmbBx_AlrmTyp_Snd5.SelectedIndex
            MySndPar.AlarmHnd = CmbBx_AlrmHndl_Snd5.SelectedIndex
            MySndPar.AlarmOpn = CmbBx_OpnAlrm_Snd5.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd5.Checked = True) Then
                MySndPar.LoAlrm = 1
                ' A failure here, such as an overflow in Convert.ToInt16, leaves Snd4TypParam,
                ' Snd4Table and the three Snd4 strings with their previous values.
                CnfgSnd45Prm.Snd4LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd5.Value * 10)
            Else
                MySndPar.LoAlrm = 0
                CnfgSnd45Prm.Snd4LowAlrmLim = 0
            End If

            If (ChckBx_LowWarnEnb_Snd5.Checked = True) Then
                MySndPar.LoWarn = 1
                CnfgSnd45Prm.Snd4LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd5.Value * 10)
            Else
                MySndPar.LoWarn = 0
                CnfgSnd45Prm.Snd4LowWarnLim = 0
            End If

            If (ChckBx_HighAlrmEnb_Snd5.Checked = True) Then
                MySndPar.HiAlrm = 1
                CnfgSnd45Prm.Snd4HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd5.Value * 10)
            Else
                MySndPar.HiAlrm = 0
                CnfgSnd45Prm.Snd4HighAlrmLim = 0
            End If

            If (ChckBx_HighWarnEnb_Snd5.Checked = True) Then
                MySndPar.HiWarn = 1
                CnfgSnd45Prm.Snd4HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd5.Value * 10)
            Else
                MySndPar.HiWarn = 0
                CnfgSnd45Prm.Snd4HighWarnLim = 0
            End If

            CnfgSnd45Prm.Snd4TypParam = RevParseSndData(MySndPar)

            For IxChr = 0 To 15
                ' Row 4 is the highest first index of SndTable used in these methods, so the table
                ' needs at least five rows in its first dimension and 16 in its second.
                CnfgSnd45Prm.Snd4Table(2 * IxChr) = SndTable(4, IxChr, 0)
                CnfgSnd45Prm.Snd4Table(2 * IxChr + 1) = SndTable(4, IxChr, 1)
            Next IxChr

            FlushToChr(CnfgSnd45Prm.Snd4NameStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " "c)

            ' Texts are copied after the flush, in the order name, low alarm, high alarm. An
            ' exception while copying one of them leaves the later ones as the flush left them.
            MyBytStr = StrToChr(MskdTxtBx_SndName_Snd5.Text)
            MyStrLen = MyBytStr.Length - 1
            For IxChr = 0 To MyStrLen
                CnfgSnd45Prm.Snd4NameStr(IxChr) = MyBytStr(IxChr)
            Next IxChr

            MyBytStr = StrToChr(MskdTxtBx_LowAlrm_Snd5.Text)
            MyStrLen1 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen1
                CnfgSnd45Prm.Snd4LowAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2

            MyBytStr = StrToChr(MskdTxtBx_HighAlrm_Snd5.Text)
            MyStrLen2 = MyBytStr.Length - 1
            For IxChr2 = 0 To MyStrLen2
                CnfgSnd45Prm.Snd4HighAlrmStr(IxChr2) = MyBytStr(IxChr2)
            Next IxChr2
        Catch My_Excp As System.Exception
            If False Then MsgBox("GetPageSnd5Config() : ---> " & My_Excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
