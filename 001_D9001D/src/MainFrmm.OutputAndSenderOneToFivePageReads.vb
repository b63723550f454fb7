' Copies the operator's settings from the main form's controls into shared configuration
' structures. Output and LED function choices are stored as UInt16 combo indexes in
' CnfgIOPrm.DigOUTParam and CnfgIOPrm.LEDParam. Each sender method fills a SndTypDataPars from its
' combos and check boxes and packs it with RevParseSndData into a type word. It then stores four
' limits in tenths, copies sixteen channel pairs from SndTable and copies three texts as bytes;
' senders 1 and 2 write CnfgSnd01Prm, 3 and 4 write CnfgSnd23Prm, and 5 writes CnfgSnd45Prm. Every
' method catches its own exception and only shows a message box, so a caller cannot tell that a
' structure was left half updated.
Imports System.Drawing
Imports System.Management
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Media
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "8 - Sub GetPageStdOutConfig()"
    ''-------------------------------------------------------------
    ''<summary>Configures the Main Form Std Digital OUTputs parameters <para></para>
    ''---8---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageStdOutConfig()

        ' Any exception ends the method at the failing line. Outputs before it keep their new
        ' values, later ones keep the old ones, and the error is shown in a message box.
        Try

            ' SelectedIndex is -1 while a combo box has no selection; under Visual Basic's default
            ' integer overflow checking that value cannot convert to UInt16, so an empty combo
            ' throws here and ends the method as described above.
            CnfgIOPrm.DigOUTParam(0) = CType(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(1) = CType(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(2) = CType(CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(3) = CType(CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(4) = CType(CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(5) = CType(CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(6) = CType(CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(7) = CType(CmbBx_Cnfg_Fnc_DigOUT08.SelectedIndex, UInt16)

        Catch ex As Exception
            ' The caught exception is reported to the user in a message box.
            MsgBox("GetPageStdOutConfig() : ---> " + ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "9 - Sub GetPageExtOutConfig()"
    ''-------------------------------------------------------------
    ''<summary>Configures the Main Form Ext Digital OUTputs parameters  <para></para>
    ''---9---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageExtOutConfig()

        ' Same stop at the first error, with a message, as the standard outputs: slots before
        ' the failing line are updated, later ones are not.
        Try

            ' The extended outputs continue the same DigOUTParam array after the eight standard
            ' slots, so combo DigOUT09 writes slot 8 and DigOUT16 writes slot 15; slots 0 to 7 are
            ' left to GetPageStdOutConfig.
            CnfgIOPrm.DigOUTParam(8) = CType(CmbBx_Cnfg_Fnc_DigOUT09.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(9) = CType(CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(10) = CType(CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(11) = CType(CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(12) = CType(CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(13) = CType(CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(14) = CType(CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(15) = CType(CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex, UInt16)

            ' The second block, DigOUT17 onward, writes further into the same array, so
            ' DigOUTParam must have room up to index 39 or the first out-of-range write ends the
            ' method.
            CnfgIOPrm.DigOUTParam(16) = CType(CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(17) = CType(CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(18) = CType(CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(HarmChnIxMax) = CType(CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(20) = CType(CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(21) = CType(CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(22) = CType(CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(23) = CType(CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(24) = CType(CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(25) = CType(CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(26) = CType(CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(27) = CType(CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(28) = CType(CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(29) = CType(CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(30) = CType(CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(31) = CType(CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(32) = CType(CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(33) = CType(CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(34) = CType(CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(35) = CType(CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(36) = CType(CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(37) = CType(CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(38) = CType(CmbBx_Cnfg_Fnc_DigOUT39.SelectedIndex, UInt16)
            CnfgIOPrm.DigOUTParam(39) = CType(CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex, UInt16)

        Catch ex As Exception
            ' Only a message is shown; no value is returned and nothing is rethrown, so a caller
            ' carries on with whatever mix of new and old slots the array now holds.
            MsgBox("GetPageExtOutConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "10-Sub GetPageLedOutConfig()"
    ''-------------------------------------------------------------
    ''<summary>Configures the Main Form LED OUTputs parameters   <para></para>
    ''---10---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageLedOutConfig()

        ' The four LED selections are handled like the outputs: copied in order, with the first
        ' failing conversion stopping the copy and leaving later LED slots unchanged.
        Try

            ' LEDParam is a separate array from DigOUTParam, indexed from zero, so LED combo 1
            ' goes to slot 0 and LED combo 4 to slot 3.
            CnfgIOPrm.LEDParam(0) = CType(CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex, UInt16)
            CnfgIOPrm.LEDParam(1) = CType(CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex, UInt16)
            CnfgIOPrm.LEDParam(2) = CType(CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex, UInt16)
            CnfgIOPrm.LEDParam(3) = CType(CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex, UInt16)

        Catch ex As Exception
            MsgBox("GetPageLedOutConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "11-Sub GetPageSnd1Config()"
    ''-------------------------------------------------------------
    ''<summary>Gets the SndTypDataPars from the GUI - Sender01   <para></para>
    ''---11---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageSnd1Config()
        Dim CnfgIx As Integer
        Dim CnfgChn As Integer
        Dim CnfgPar As UInt16
        ' CnfgBts is a local structure rebuilt on each call, so its packed word depends only on
        ' the controls read below; UnUsed is set to 0 explicitly before packing.
        Dim CnfgBts As SndTypDataPars

        Try
            ' The sender type and the three alarm settings are taken as raw combo indexes with no
            ' range check here; a combo with nothing selected supplies -1.
            CnfgBts.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            CnfgBts.UnUsed = 0
            CnfgBts.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            CnfgBts.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            CnfgBts.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex

            ' Each of the four limits follows one pattern: a checked box sets its flag to 1 and
            ' stores the spinner value, while an unchecked box sets the flag to 0 and forces the
            ' stored limit to 0, so a disabled limit never keeps an earlier value.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                CnfgBts.LoAlrm = 1
                ' The spinner's Decimal value is scaled to tenths and converted to Short, which
                ' rounds half to even: 12.3 becomes 123, and 12.25 becomes 122.5 and then 122.
                ' Values beyond ±3276.7 overflow Short and throw.
                CnfgSnd01Prm.Snd0LowAlrmLim = CType(CType(NumUpDwn_LowAlrm_Snd1.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                CnfgBts.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = CType(CType(NumUpDwn_LowWarn_Snd1.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                CnfgBts.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = CType(CType(NumUpDwn_HighAlrm_Snd1.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                CnfgBts.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = CType(CType(NumUpDwn_HighWarn_Snd1.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If
            ' RevParseSndData receives the structure only after all four flags are set, so packing
            ' any earlier would store the zero defaults of the local structure instead of the
            ' check box states.
            CnfgPar = RevParseSndData(CnfgBts)
            CnfgSnd01Prm.Snd0TypParam = CType(CnfgPar, UInt16)

            ' Sixteen channels are interleaved into one flat table: SndTable(0, c, 0) goes to
            ' index 2c and SndTable(0, c, 1) to 2c+1, so channel 5 fills entries 10 and 11 and the
            ' table needs at least 32 entries.
            For CnfgChn = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * CnfgChn) = CType(SndTable(0, CnfgChn, 0), UInt16)
                CnfgSnd01Prm.Snd0Table(2 * CnfgChn + 1) = CType(SndTable(0, CnfgChn, 1), UInt16)
            Next

            ' All three buffers go through FlushToChr with a space before any text is copied,
            ' because the loops below overwrite only as many bytes as the new text has and leave
            ' the rest of each buffer as that call left it.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ' StrToChr turns the masked text into a byte array that is copied from index 0; an
            ' empty array skips the loop, and text longer than the target buffer throws when the
            ' index passes its end, leaving the name partly written.
            Dim CnfgNameStr() As Byte = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            For CnfgIx = 0 To (CnfgNameStr.Length - 1)
                CnfgSnd01Prm.Snd0NameStr(CnfgIx) = CnfgNameStr(CnfgIx)
            Next

            ' The low-alarm text is copied the same way into its own buffer, whether or not the
            ' low alarm check box is ticked.
            Dim CnfgLowAlrmStr() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For CnfgIx = 0 To (CnfgLowAlrmStr.Length - 1)
                CnfgSnd01Prm.Snd0LowAlrmStr(CnfgIx) = CnfgLowAlrmStr(CnfgIx)
            Next

            Dim CnfgHighAlrmStr() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For CnfgIx = 0 To (CnfgHighAlrmStr.Length - 1)
                CnfgSnd01Prm.Snd0HighAlrmStr(CnfgIx) = CnfgHighAlrmStr(CnfgIx)
            Next

        Catch ex As Exception
            ' If the failure came after the type word was written, CnfgSnd01Prm holds sender 1's
            ' new type and limits but only part of its table or texts.
            MsgBox("GetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "12-Sub GetPageSnd2Config()"
    ''-------------------------------------------------------------
    ''<summary>Gets the SndTypDataPars from the GUI - Sender02    <para></para>
    ''---12---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageSnd2Config()
        Dim CnfgIx As Integer
        Dim CnfgChn As Integer
        Dim CnfgPar As UInt16
        Dim CnfgBts As SndTypDataPars

        Try
            ' Sender 2 reads its own set of controls but writes the Snd1 fields of CnfgSnd01Prm,
            ' the same structure sender 1 fills with Snd0 fields, so the structure holds both
            ' senders and each method updates only its own half.
            CnfgBts.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            CnfgBts.UnUsed = 0
            CnfgBts.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            CnfgBts.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            CnfgBts.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                CnfgBts.LoAlrm = 1
                ' Negative spinner values scale the same way; for example -5.5 becomes -55. A
                ' value whose tenths fall outside Short's range throws and ends the method.
                CnfgSnd01Prm.Snd1LowAlrmLim = CType(CType(NumUpDwn_LowAlrm_Snd2.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                CnfgBts.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = CType(CType(NumUpDwn_LowWarn_Snd2.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                CnfgBts.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = CType(CType(NumUpDwn_HighAlrm_Snd2.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                CnfgBts.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = CType(CType(NumUpDwn_HighWarn_Snd2.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If
            ' The packed word for sender 2 lands in Snd1TypParam, one below the sender's number,
            ' matching the SndTable first index of 1 used next.
            CnfgPar = RevParseSndData(CnfgBts)
            CnfgSnd01Prm.Snd1TypParam = CType(CnfgPar, UInt16)

            ' Only the first index of SndTable changes between senders: sender 2 reads plane 1,
            ' channels 0 to 15, both values of each channel.
            For CnfgChn = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * CnfgChn) = CType(SndTable(1, CnfgChn, 0), UInt16)
                CnfgSnd01Prm.Snd1Table(2 * CnfgChn + 1) = CType(SndTable(1, CnfgChn, 1), UInt16)
            Next

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            ' Name, low-alarm and high-alarm texts are copied byte for byte from index 0 with no
            ' length check, so the buffers' sizes bound how much text the masked text boxes may
            ' hold.
            Dim CnfgNameStr() As Byte = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For CnfgIx = 0 To (CnfgNameStr.Length - 1)
                CnfgSnd01Prm.Snd1NameStr(CnfgIx) = CnfgNameStr(CnfgIx)
            Next

            Dim CnfgLowAlrmStr() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For CnfgIx = 0 To (CnfgLowAlrmStr.Length - 1)
                CnfgSnd01Prm.Snd1LowAlrmStr(CnfgIx) = CnfgLowAlrmStr(CnfgIx)
            Next

            Dim CnfgHighAlrmStr() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For CnfgIx = 0 To (CnfgHighAlrmStr.Length - 1)
                CnfgSnd01Prm.Snd1HighAlrmStr(CnfgIx) = CnfgHighAlrmStr(CnfgIx)
            Next

        Catch ex As Exception
            MsgBox("GetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "13-Sub GetPageSnd3Config()"
    ''-------------------------------------------------------------
    ''<summary>Gets the SndTypDataPars from the GUI - Sender03    <para></para>
    ''---13---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageSnd3Config()
        Dim CnfgIx As Integer
        Dim CnfgChn As Integer
        Dim CnfgPar As UInt16
        Dim CnfgBts As SndTypDataPars

        Try
            ' Senders 3 and 4 share CnfgSnd23Prm: sender 3 writes its Snd2 fields and reads
            ' SndTable plane 2.
            CnfgBts.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            CnfgBts.UnUsed = 0
            CnfgBts.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            CnfgBts.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            CnfgBts.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex

            ' Enable flags in CnfgBts and the stored limits are set together in each branch, so
            ' the packed word and the limits written beside it agree when the method completes.
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                CnfgBts.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = CType(CType(NumUpDwn_LowAlrm_Snd3.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                CnfgBts.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = CType(CType(NumUpDwn_LowWarn_Snd3.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                CnfgBts.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = CType(CType(NumUpDwn_HighAlrm_Snd3.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                CnfgBts.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = CType(CType(NumUpDwn_HighWarn_Snd3.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If
            ' Packing happens after the four enable branches and before the table copy, so a
            ' failure in the table or text steps still leaves a current type word in Snd2TypParam.
            CnfgPar = RevParseSndData(CnfgBts)
            CnfgSnd23Prm.Snd2TypParam = CType(CnfgPar, UInt16)

            For CnfgChn = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * CnfgChn) = CType(SndTable(2, CnfgChn, 0), UInt16)
                CnfgSnd23Prm.Snd2Table(2 * CnfgChn + 1) = CType(SndTable(2, CnfgChn, 1), UInt16)
            Next

            ' All three buffers are flushed before any copy, so an exception in the name copy
            ' leaves the two alarm buffers as FlushToChr set them, without new text.
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

            Dim CnfgNameStr() As Byte = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For CnfgIx = 0 To (CnfgNameStr.Length - 1)
                CnfgSnd23Prm.Snd2NameStr(CnfgIx) = CnfgNameStr(CnfgIx)
            Next

            Dim CnfgLowAlrmStr() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For CnfgIx = 0 To (CnfgLowAlrmStr.Length - 1)
                CnfgSnd23Prm.Snd2LowAlrmStr(CnfgIx) = CnfgLowAlrmStr(CnfgIx)
            Next

            ' The high-alarm text goes into Snd2HighAlrmStr whether or not the high alarm is
            ' enabled; the check box affects only the flag and the numeric limit.
            Dim CnfgHighAlrmStr() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For CnfgIx = 0 To (CnfgHighAlrmStr.Length - 1)
                CnfgSnd23Prm.Snd2HighAlrmStr(CnfgIx) = CnfgHighAlrmStr(CnfgIx)
            Next

        Catch ex As Exception
            MsgBox("GetPageSnd3Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "14-Sub GetPageSnd4Config()"
    ''-------------------------------------------------------------
    ''<summary>Gets the SndTypDataPars from the GUI - Sender04   <para></para>
    ''---14---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageSnd4Config()
        Dim CnfgIx As Integer
        Dim CnfgChn As Integer
        Dim CnfgPar As UInt16
        Dim CnfgBts As SndTypDataPars

        Try
            ' Sender 4 writes the Snd3 fields of CnfgSnd23Prm, the second half of the structure
            ' shared with sender 3, and reads SndTable plane 3.
            CnfgBts.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
            CnfgBts.UnUsed = 0
            CnfgBts.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
            CnfgBts.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
            CnfgBts.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd4.Checked Then
                CnfgBts.LoAlrm = 1
                CnfgSnd23Prm.Snd3LowAlrmLim = CType(CType(NumUpDwn_LowAlrm_Snd4.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd4.Checked Then
                CnfgBts.LoWarn = 1
                ' Warning limits use the same tenths scaling as alarm limits; for example 7.5 is
                ' stored as 75.
                CnfgSnd23Prm.Snd3LowWarnLim = CType(CType(NumUpDwn_LowWarn_Snd4.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd4.Checked Then
                CnfgBts.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = CType(CType(NumUpDwn_HighAlrm_Snd4.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd4.Checked Then
                CnfgBts.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = CType(CType(NumUpDwn_HighWarn_Snd4.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If
            ' Snd3TypParam receives sender 4's packed word; the loop below then overwrites entries
            ' 0 to 31 of Snd3Table from plane 3.
            CnfgPar = RevParseSndData(CnfgBts)
            CnfgSnd23Prm.Snd3TypParam = CType(CnfgPar, UInt16)

            For CnfgChn = 0 To 15
                CnfgSnd23Prm.Snd3Table(2 * CnfgChn) = CType(SndTable(3, CnfgChn, 0), UInt16)
                CnfgSnd23Prm.Snd3Table(2 * CnfgChn + 1) = CType(SndTable(3, CnfgChn, 1), UInt16)
            Next

            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)

            Dim CnfgNameStr() As Byte = StrToChr(MskdTxtBx_SndName_Snd4.Text)
            For CnfgIx = 0 To (CnfgNameStr.Length - 1)
                CnfgSnd23Prm.Snd3NameStr(CnfgIx) = CnfgNameStr(CnfgIx)
            Next

            Dim CnfgLowAlrmStr() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
            For CnfgIx = 0 To (CnfgLowAlrmStr.Length - 1)
                CnfgSnd23Prm.Snd3LowAlrmStr(CnfgIx) = CnfgLowAlrmStr(CnfgIx)
            Next

            Dim CnfgHighAlrmStr() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
            For CnfgIx = 0 To (CnfgHighAlrmStr.Length - 1)
                CnfgSnd23Prm.Snd3HighAlrmStr(CnfgIx) = CnfgHighAlrmStr(CnfgIx)
            Next

        Catch ex As Exception
            ' A failure here shows a message only; sender 4's fields in CnfgSnd23Prm may then mix
            ' new and earlier values, while sender 3's fields are untouched by this call.
            MsgBox("GetPageSnd4Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "15-Sub GetPageSnd5Config()"
    ''-------------------------------------------------------------
    ''<summary>Gets the SndTypDataPars from the GUI - Sender05   <para></para>
    ''---15---</summary> 
    ''-------------------------------------------------------------
    Private Sub GetPageSnd5Config()
        Dim CnfgIx As Integer
        Dim CnfgChn As Integer
        Dim CnfgPar As UInt16
        Dim CnfgBts As SndTypDataPars

        Try
            ' Sender 5 is the only sender here that writes CnfgSnd45Prm, and it writes only its
            ' Snd4 fields; it reads SndTable plane 4.
            CnfgBts.SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
            CnfgBts.UnUsed = 0
            CnfgBts.AlarmLvl = CmbBx_AlrmTyp_Snd5.SelectedIndex
            CnfgBts.AlarmHnd = CmbBx_AlrmHndl_Snd5.SelectedIndex
            CnfgBts.AlarmOpn = CmbBx_OpnAlrm_Snd5.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd5.Checked Then
                CnfgBts.LoAlrm = 1
                CnfgSnd45Prm.Snd4LowAlrmLim = CType(CType(NumUpDwn_LowAlrm_Snd5.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoAlrm = 0
                CnfgSnd45Prm.Snd4LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd5.Checked Then
                CnfgBts.LoWarn = 1
                CnfgSnd45Prm.Snd4LowWarnLim = CType(CType(NumUpDwn_LowWarn_Snd5.Value * 10, Decimal), Short)
            Else
                CnfgBts.LoWarn = 0
                CnfgSnd45Prm.Snd4LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd5.Checked Then
                CnfgBts.HiAlrm = 1
                CnfgSnd45Prm.Snd4HighAlrmLim = CType(CType(NumUpDwn_HighAlrm_Snd5.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiAlrm = 0
                CnfgSnd45Prm.Snd4HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd5.Checked Then
                CnfgBts.HiWarn = 1
                CnfgSnd45Prm.Snd4HighWarnLim = CType(CType(NumUpDwn_HighWarn_Snd5.Value * 10, Decimal), Short)
            Else
                CnfgBts.HiWarn = 0
                CnfgSnd45Prm.Snd4HighWarnLim = 0
            End If
            CnfgPar = RevParseSndData(CnfgBts)
            CnfgSnd45Prm.Snd4TypParam = CType(CnfgPar, UInt16)

            ' Channel pairs for sender 5 come from SndTable(4, c, 0) and SndTable(4, c, 1);
            ' channel 15, the last, fills Snd4Table entries 30 and 31.
            For CnfgChn = 0 To 15
                CnfgSnd45Prm.Snd4Table(2 * CnfgChn) = CType(SndTable(4, CnfgChn, 0), UInt16)
                CnfgSnd45Prm.Snd4Table(2 * CnfgChn + 1) = CType(SndTable(4, CnfgChn, 1), UInt16)
            Next

            FlushToChr(CnfgSnd45Prm.Snd4NameStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " "c)

            ' As for the other senders, the copy assumes StrToChr yields no more bytes than
            ' Snd4NameStr holds; the first extra byte throws and the rest of the method is
            ' skipped.
            Dim CnfgNameStr() As Byte = StrToChr(MskdTxtBx_SndName_Snd5.Text)
            For CnfgIx = 0 To (CnfgNameStr.Length - 1)
                CnfgSnd45Prm.Snd4NameStr(CnfgIx) = CnfgNameStr(CnfgIx)
            Next

            Dim CnfgLowAlrmStr() As Byte = StrToChr(MskdTxtBx_LowAlrm_Snd5.Text)
            For CnfgIx = 0 To (CnfgLowAlrmStr.Length - 1)
                CnfgSnd45Prm.Snd4LowAlrmStr(CnfgIx) = CnfgLowAlrmStr(CnfgIx)
            Next

            Dim CnfgHighAlrmStr() As Byte = StrToChr(MskdTxtBx_HighAlrm_Snd5.Text)
            For CnfgIx = 0 To (CnfgHighAlrmStr.Length - 1)
                CnfgSnd45Prm.Snd4HighAlrmStr(CnfgIx) = CnfgHighAlrmStr(CnfgIx)
            Next

        Catch ex As Exception
            ' The caller gets no signal of this failure beyond the message box, since nothing is
            ' returned or rethrown.
            MsgBox("GetPageSnd5Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

End Class
End Namespace
