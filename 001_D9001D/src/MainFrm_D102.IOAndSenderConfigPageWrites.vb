' Loads stored configuration into the configuration page's controls for four digital inputs, five
' digital outputs and three senders. Each input word and each sender type word is split by a parse
' routine into fields. Those fields become combo-box indices or check-box states, while output
' words go to their combo boxes unchanged. For each sender, the 16-row user table is copied pair
' by pair from its configuration block through ModBusRam.SndUsr_Define into slot 0, 1 or 2 of
' SndTable, which SetMaxValSndCntrl and CompareSender then read. Enabled alarm and warning limits
' are clamped to their track bars and shown in tenths, and the Rfrsh_ methods turn the current
' tenths values into labels with unit text.
Option Strict Off
Option Explicit On

Imports System
Imports System.Timers
Imports System.Net.Mail
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.DateAndTime
Imports AxWMPLib


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits Form


#Region "Form StartUp requests, Set and reset of needed Configuration and Parameters"


#Region "Configuration Page : Set Stndrd In/ Out Cnfg "

    ''' <summary>
    ''' Parse configuration data for all inputs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageStdInConfig()

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        Dim ConfigDataIN1 As UShort = CnfgIOPrm.DigINParam(0)
        ' Each of the four inputs, DigINParam(0) to DigINParam(3), is decoded from one UShort by
        ' ParseInputData. The same ConfigDataIN1 and InpDatPars variables are reused for every
        ' input, so each block must re-read and re-parse its word before setting its own controls.
        Dim InpDatPars As INDataPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, InpDatPars.InpFunc)
        ' The seven parsed fields each go to the matching combo box of input 01 through
        ' SetCmbBxIndex, which decides how the field value maps to a selection.
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, InpDatPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, InpDatPars.InpDly)

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        ConfigDataIN1 = CnfgIOPrm.DigINParam(1)
        ' Second input, from DigINParam(1); the block mirrors the first, and only the array index
        ' and the control suffix change.
        InpDatPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, InpDatPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, InpDatPars.InpDly)

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        ConfigDataIN1 = CnfgIOPrm.DigINParam(2)
        ' Third input, from DigINParam(2), filling the combo boxes suffixed DigIN03.
        InpDatPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, InpDatPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, InpDatPars.InpDly)

        ' ===================================
        ' Convert and Split config parameter
        ' ===================================
        ConfigDataIN1 = CnfgIOPrm.DigINParam(3)
        ' Fourth and last input, from DigINParam(3); another input would need its own block and
        ' its own set of seven combo boxes here.
        InpDatPars = ParseInputData(ConfigDataIN1)

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, InpDatPars.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, InpDatPars.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, InpDatPars.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, InpDatPars.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, InpDatPars.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, InpDatPars.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, InpDatPars.InpDly)

    End Sub

    ''' <summary>
    ''' Parse configuration data for all outputs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageStdOutConfig()

        ' --------------------------------------------------------
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        ' Outputs have no parse step, unlike inputs: as with output 01 above, the stored word for
        ' output 02 is handed unchanged to SetCmbBxIndex as the function value.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        ' Output 05 reads DigOUTParam(4), so this page uses five output entries against four input
        ' entries.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))

    End Sub

#End Region

#Region "Configuration Page : Set Cnfg Snd1 Parameter and Lbls"

    ''' <summary>
    ''' Fills the Sender 1 controls from the Snd0 fields of CnfgSnd01Prm and stores its user table
    ''' as slot 0 of SndTable. The steps run in a fixed order: type word, combo boxes, table copy,
    ''' min/max setup, input-type lookup, text boxes, enable check boxes, then limits. The order
    ''' matters because later steps read what earlier ones set.
    ''' </summary>
    Private Sub SetPageSnd1Config()

        ' Any exception ends the method at that step and its message is shown. Controls already set
        ' keep their new values, and the rest keep what they showed before.
        Try
            Dim SndIx As Integer

            ' ================================================
            ' Convert and Split config parameter into variables
            ' ================================================
            Dim ConfigData As UShort = CnfgSnd01Prm.Snd0TypParam
            ' ParseSndData splits the one type word into SndTyp, the three alarm settings and the
            ' four limit enable flags used below.
            Dim SndParsData As SndTypDataPars = ParseSndData(ConfigData)

            ' ================================================================
            ' Set Combox Index for output type, Output and alarm level setting
            ' ================================================================
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndParsData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndParsData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndParsData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndParsData.AlarmOpn)

            ' ================================================================
            ' Set ModBusRam User Table (Define Input) with Parameter ConfigData RAM
            ' ================================================================

            For SndIx = 0 To 15

                ' Snd0Table stores the 16 rows interleaved, two entries per row, so row SndIx
                ' takes elements 2*SndIx and 2*SndIx+1. Row 3, for example, takes elements 6 and
                ' 7, and the loop reads 32 entries in all.
                ModBusRam.SndUsr_Define(SndIx, 0) = CnfgSnd01Prm.Snd0Table(2 * SndIx)
                ModBusRam.SndUsr_Define(SndIx, 1) = CnfgSnd01Prm.Snd0Table(2 * SndIx + 1)

            Next

            ' ================================================================
            ' Set global Userdefine table I/Os with ModBusRam.SndUsr_Define
            ' ================================================================
            For SndIx = 0 To 15

                ' SndTable keeps a separate copy per sender, with first index 0 for Sender 1, so
                ' these rows survive when the next sender overwrites the shared
                ' ModBusRam.SndUsr_Define.
                SndTable(0, SndIx, 0) = ModBusRam.SndUsr_Define(SndIx, 0)
                SndTable(0, SndIx, 1) = ModBusRam.SndUsr_Define(SndIx, 1)

            Next

            ' ================================================================
            ' Set InpTyp_Snd1 Index with ModBusRam.SndUsr_Define
            ' ================================================================

            ' --- Compare ModBusRam and previously used senders, set MinMax value of all senders ---
            SetMaxValSndCntrl(0)

            ' --- Find sender input index
            Dim Inp As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            ' CompareSender matches the 16 rows in SndTable slot 0 against the sender
            ' dictionaries, using the type index already selected in CmbBx_SndTyp_Snd1, and
            ' returns the item text to select. Both SndTable and that combo must therefore be set
            ' before this call, and SetMaxValSndCntrl(0) runs first.
            CmbBx_InpTyp_Snd1.SelectedItem = Inp


            ' ================================================================
            ' Set Message Text Boxes for Sender Names, High/Low Alarm value and text 
            ' ================================================================
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            ' ChrToStr turns the stored character fields into text for the name box and the two
            ' alarm text boxes. These boxes are filled whether or not the matching limit is
            ' enabled.
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' ================================================================
            ' Set Parameter Check Box I/Os
            ' ================================================================
            ' ChckBOX - Low Alarm enable
            If SndParsData.LoAlrm = 1 Then
                ' Only a flag of exactly 1 checks the box; any other value, including 0, clears
                ' it, so every load overwrites the previous check state.
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If

            ' ChckBOX - Low Warning enable
            If SndParsData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            ' ChckBOX - High Alarm enable
            If SndParsData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If

            ' ChckBOX - High Warning enable
            If SndParsData.HiWarn = 1 Then
                ' All four check boxes must be set before the limit blocks below, because those
                ' blocks test Checked rather than the parsed flags.
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            ' ================================================================
            ' Set TrackBar and NumUpDwn values of enabled limits
            ' ================================================================
            Dim DecBuff As Decimal
            ' UShortBuff is declared Short, so each stored limit is held as a signed 16-bit value
            ' while it is clamped.
            Dim UShortBuff As Short

            DecBuff = 0.0
            UShortBuff = 0

            ' ------------------------------------------------------
            ' Check Box Enable Low Alarm and set values
            ' ------------------------------------------------------
            If ChckBx_LowAlrmEnb_Snd1.Checked Then

                ' The value is clamped before use because TrackBar.Value throws when given a value
                ' outside Minimum..Maximum. For a track bar of 0 to 500, a stored 650 becomes 500.
                UShortBuff = CnfgSnd01Prm.Snd0LowAlrmLim
                If UShortBuff > TrckBr_LowAlrm_Snd1.Maximum Then UShortBuff = TrckBr_LowAlrm_Snd1.Maximum
                If UShortBuff < TrckBr_LowAlrm_Snd1.Minimum Then UShortBuff = TrckBr_LowAlrm_Snd1.Minimum

                ' The track bar holds the raw integer and the NumericUpDown shows it in tenths, so
                ' a clamped 125 shows as 12.5. Converting to Decimal first keeps the division by
                ' 10 exact.
                TrckBr_LowAlrm_Snd1.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_LowAlrm_Snd1.Value = DecBuff / 10

            End If

            ' ------------------------------------------------------
            ' Check Box Enable Low Warning and set values
            ' ------------------------------------------------------
            If ChckBx_LowWarnEnb_Snd1.Checked Then

                ' This block clamps and scales the same way as the low alarm. Like every limit
                ' block, it is skipped while its box is unchecked, and the track bar and
                ' NumericUpDown then keep their earlier values rather than being reset.
                UShortBuff = CnfgSnd01Prm.Snd0LowWarnLim
                If UShortBuff > TrckBr_LowWarn_Snd1.Maximum Then UShortBuff = TrckBr_LowWarn_Snd1.Maximum
                If UShortBuff < TrckBr_LowWarn_Snd1.Minimum Then UShortBuff = TrckBr_LowWarn_Snd1.Minimum

                TrckBr_LowWarn_Snd1.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_LowWarn_Snd1.Value = DecBuff / 10
            End If

            ' ------------------------------------------------------
            ' Check Box Enable High Alarm and set values
            ' ------------------------------------------------------
            If ChckBx_HighAlrmEnb_Snd1.Checked Then

                ' ChckBOX - High Alarm enable
                UShortBuff = CnfgSnd01Prm.Snd0HighAlrmLim
                ' The high alarm is clamped against its own track bar's range, so each of the four
                ' limits can have different bounds.
                If UShortBuff > TrckBr_HighAlrm_Snd1.Maximum Then UShortBuff = TrckBr_HighAlrm_Snd1.Maximum
                If UShortBuff < TrckBr_HighAlrm_Snd1.Minimum Then UShortBuff = TrckBr_HighAlrm_Snd1.Minimum

                TrckBr_HighAlrm_Snd1.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_HighAlrm_Snd1.Value = DecBuff / 10
            End If

            ' ------------------------------------------------------
            ' Check Box Enable High Warning and set values
            ' ------------------------------------------------------
            If ChckBx_HighWarnEnb_Snd1.Checked Then

                ' ChckBOX - High Warning enable
                UShortBuff = CnfgSnd01Prm.Snd0HighWarnLim
                ' High warning is the last step of the Sender 1 load; nothing after it depends on
                ' these controls.
                If UShortBuff > TrckBr_HighWarn_Snd1.Maximum Then UShortBuff = TrckBr_HighWarn_Snd1.Maximum
                If UShortBuff < TrckBr_HighWarn_Snd1.Minimum Then UShortBuff = TrckBr_HighWarn_Snd1.Minimum

                TrckBr_HighWarn_Snd1.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_HighWarn_Snd1.Value = DecBuff / 10
            End If

        Catch ex As Exception
            ' The title names which sender failed, since each of the three load methods shows only
            ' the exception text.
            MessageBox.Show(ex.Message, "Sender 1")
        End Try

    End Sub

#End Region

#Region "Configuration Page : Set Cnfg Snd2 Parameter and Lbls"

    ''' <summary>
    ''' Runs the same sequence as Sender 1 but reads the Snd1 fields of CnfgSnd01Prm, the same block
    ''' that holds Sender 1's Snd0 fields, and writes slot 1 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd2Config()

        ' An exception here stops only the rest of the Sender 2 load. Sender 1's controls are not
        ' touched, since each sender has its own method and its own Try.
        Try
            Dim SndIx As Integer

            ' ================================================
            ' Convert and Split config parameter into variables
            ' ================================================
            Dim ConfigData As UShort = CnfgSnd01Prm.Snd1TypParam
            ' The Sender 2 type word comes from Snd1TypParam and is split by the same ParseSndData
            ' as Sender 1.
            Dim SndParsData As SndTypDataPars = ParseSndData(ConfigData)

            ' ================================================================
            ' Set Combox Index for output type, Output and alarm level setting
            ' ================================================================
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndParsData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndParsData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndParsData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndParsData.AlarmOpn)

            ' ================================================================
            ' Set ModBusRam User Table (Define Input) with Parameter ConfigData RAM
            ' ================================================================
            For SndIx = 0 To 15

                ' This loop overwrites whatever table ModBusRam.SndUsr_Define held before; Sender
                ' 1's rows remain only in SndTable slot 0.
                ModBusRam.SndUsr_Define(SndIx, 0) = CnfgSnd01Prm.Snd1Table(2 * SndIx)
                ModBusRam.SndUsr_Define(SndIx, 1) = CnfgSnd01Prm.Snd1Table(2 * SndIx + 1)

            Next

            ' ================================================================
            ' Set global Userdefine table I/Os with ModBusRam.SndUsr_Define
            ' ================================================================
            For SndIx = 0 To 15

                ' Slot 1 of SndTable belongs to Sender 2, matching the index passed to
                ' SetMaxValSndCntrl and CompareSender below.
                SndTable(1, SndIx, 0) = ModBusRam.SndUsr_Define(SndIx, 0)
                SndTable(1, SndIx, 1) = ModBusRam.SndUsr_Define(SndIx, 1)

            Next

            ' ================================================================
            ' Set Combo InpTyp_Snd2 Index with ModBusRam.SndUsr_Define
            ' ================================================================
            ' --- Compare ModBusRam and previously used senders, set MinMax value of all senders ---
            SetMaxValSndCntrl(1)

            ' --- Find sender input index
            Dim Inp As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            ' CompareSender receives slot 1 and CmbBx_SndTyp_Snd2's index; a mismatched slot would
            ' match against another sender's rows.
            CmbBx_InpTyp_Snd2.SelectedItem = Inp

            ' ================================================================
            ' Set Message Text Boxes for Sender Names, High/Low Alarm value and text 
            ' ================================================================
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' ================================================================
            ' Set Parameter Check Box I/Os
            ' ================================================================
            ' ChckBOX - Low Alarm enable
            If SndParsData.LoAlrm = 1 Then
                ' The same exact-1 rule applies as for Sender 1, and any other flag value clears
                ' the box.
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If

            ' ChckBOX - Low Warning enable
            If SndParsData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If

            ' ChckBOX - High Alarm enable
            If SndParsData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If

            ' ChckBOX - High Warning enable
            If SndParsData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If


            ' ================================================================
            ' Set TrackBar and NumUpDwn values of enabled limits
            ' ================================================================
            Dim DecBuff As Decimal
            ' As with Sender 1, the buffer is a Short, and the same variable is reused by all four
            ' limit blocks.
            Dim UShortBuff As Short

            DecBuff = 0.0
            UShortBuff = 0

            ' ------------------------------------------------------
            ' Check Box Enable Low Alarm and set values
            ' ------------------------------------------------------
            If ChckBx_LowAlrmEnb_Snd2.Checked Then

                ' The value is clamped and then shown in tenths. With a range of 0 to 1000, a
                ' stored 1200 is clamped to 1000, set on the track bar, and shown as 100.0.
                UShortBuff = CnfgSnd01Prm.Snd1LowAlrmLim
                If UShortBuff > TrckBr_LowAlrm_Snd2.Maximum Then UShortBuff = TrckBr_LowAlrm_Snd2.Maximum
                If UShortBuff < TrckBr_LowAlrm_Snd2.Minimum Then UShortBuff = TrckBr_LowAlrm_Snd2.Minimum

                TrckBr_LowAlrm_Snd2.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_LowAlrm_Snd2.Value = DecBuff / 10

            End If

            ' ------------------------------------------------------
            ' Check Box Enable Low Warning and set values
            ' ------------------------------------------------------
            If ChckBx_LowWarnEnb_Snd2.Checked Then

                UShortBuff = CnfgSnd01Prm.Snd1LowWarnLim
                If UShortBuff > TrckBr_LowWarn_Snd2.Maximum Then UShortBuff = TrckBr_LowWarn_Snd2.Maximum
                If UShortBuff < TrckBr_LowWarn_Snd2.Minimum Then UShortBuff = TrckBr_LowWarn_Snd2.Minimum

                TrckBr_LowWarn_Snd2.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_LowWarn_Snd2.Value = DecBuff / 10
            End If

            ' ------------------------------------------------------
            ' Check Box Enable High Alarm and set values
            ' ------------------------------------------------------
            If ChckBx_HighAlrmEnb_Snd2.Checked Then

                ' The high alarm follows the same clamp-then-divide steps against
                ' TrckBr_HighAlrm_Snd2's own range.
                UShortBuff = CnfgSnd01Prm.Snd1HighAlrmLim
                If UShortBuff > TrckBr_HighAlrm_Snd2.Maximum Then UShortBuff = TrckBr_HighAlrm_Snd2.Maximum
                If UShortBuff < TrckBr_HighAlrm_Snd2.Minimum Then UShortBuff = TrckBr_HighAlrm_Snd2.Minimum

                TrckBr_HighAlrm_Snd2.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_HighAlrm_Snd2.Value = DecBuff / 10

            End If

            ' ------------------------------------------------------
            ' Check Box Enable High Warning and set values
            ' ------------------------------------------------------
            If ChckBx_HighWarnEnb_Snd2.Checked Then

                UShortBuff = CnfgSnd01Prm.Snd1HighWarnLim
                If UShortBuff > TrckBr_HighWarn_Snd2.Maximum Then UShortBuff = TrckBr_HighWarn_Snd2.Maximum
                If UShortBuff < TrckBr_HighWarn_Snd2.Minimum Then UShortBuff = TrckBr_HighWarn_Snd2.Minimum

                TrckBr_HighWarn_Snd2.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_HighWarn_Snd2.Value = DecBuff / 10
            End If

        Catch ex As Exception
            ' Failures in the Sender 2 load are reported under the title "Sender 2".
            MessageBox.Show(ex.Message, "Sender 2")
        End Try

    End Sub

#End Region

#Region "Configuration Page : Set Cnfg Snd3 Parameter and Lbls"

    ''' <summary>
    ''' Sender 3 reads the Snd2 fields of the separate CnfgSnd23Prm block and fills slot 2 of
    ''' SndTable, following the same step order as the other two senders.
    ''' </summary>
    Private Sub SetPageSnd3Config()

        Try
            Dim SndIx As Integer

            ' ================================================
            ' Convert and Split config parameter into variables
            ' ================================================
            Dim ConfigData As UShort = CnfgSnd23Prm.Snd2TypParam
            ' The type word comes from Snd2TypParam; its parsed fields drive the combo boxes and
            ' the enable flags below.
            Dim SndParsData As SndTypDataPars = ParseSndData(ConfigData)

            ' ================================================================
            ' Set Combox Index for output type, Output and alarm level setting
            ' ================================================================
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndParsData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndParsData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndParsData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndParsData.AlarmOpn)

            ' ================================================================
            ' Set ModBusRam User Table (Define Input) with Parameter ConfigData RAM
            ' ================================================================
            For SndIx = 0 To 15

                ' This loop writes Sender 3's rows into ModBusRam.SndUsr_Define; whichever sender
                ' loads last decides what that shared table holds afterwards.
                ModBusRam.SndUsr_Define(SndIx, 0) = CnfgSnd23Prm.Snd2Table(2 * SndIx)
                ModBusRam.SndUsr_Define(SndIx, 1) = CnfgSnd23Prm.Snd2Table(2 * SndIx + 1)

            Next

            ' ================================================================
            ' Set global Userdefine table I/Os with ModBusRam.SndUsr_Define
            ' ================================================================
            For SndIx = 0 To 15

                ' The rows are kept as slot 2 of SndTable, the slot that CompareSender is given
                ' below.
                SndTable(2, SndIx, 0) = ModBusRam.SndUsr_Define(SndIx, 0)
                SndTable(2, SndIx, 1) = ModBusRam.SndUsr_Define(SndIx, 1)

            Next

            ' ================================================================
            ' Set Combo InpTyp_Snd3 Index with ModBusRam.SndUsr_Define
            ' ================================================================
            ' --- Compare ModBusRam and previously used senders, set MinMax value of all senders ---
            SetMaxValSndCntrl(2)

            ' --- Find sender input index
            Dim Inp As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            ' The item text returned for slot 2 and the Sender 3 type index selects the input
            ' type.
            CmbBx_InpTyp_Snd3.SelectedItem = Inp


            ' ================================================================
            ' Set Message Text Boxes for Sender Names, High/Low Alarm value and text 
            ' ================================================================
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' ================================================================
            ' Set Parameter Check Box I/Os
            ' ================================================================
            ' ChckBOX - Low Alarm enable
            If SndParsData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If

            ' ChckBOX - Low Warning enable
            If SndParsData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If

            ' ChckBOX - High Alarm enable
            If SndParsData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If

            ' ChckBOX - High Warning enable
            If SndParsData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If
            ' ================================================================
            ' Set TrackBar and NumUpDwn values of enabled limits
            ' ================================================================
            Dim DecBuff As Decimal
            Dim UShortBuff As Short

            DecBuff = 0.0
            UShortBuff = 0

            ' ------------------------------------------------------
            ' Check Box Enable Low Alarm and set values
            ' ------------------------------------------------------
            If ChckBx_LowAlrmEnb_Snd3.Checked Then

                ' Sender 3's low alarm is clamped to its track bar and shown in tenths, as for the
                ' other senders.
                UShortBuff = CnfgSnd23Prm.Snd2LowAlrmLim
                If UShortBuff > TrckBr_LowAlrm_Snd3.Maximum Then UShortBuff = TrckBr_LowAlrm_Snd3.Maximum
                If UShortBuff < TrckBr_LowAlrm_Snd3.Minimum Then UShortBuff = TrckBr_LowAlrm_Snd3.Minimum

                TrckBr_LowAlrm_Snd3.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_LowAlrm_Snd3.Value = DecBuff / 10

            End If

            ' ------------------------------------------------------
            ' Check Box Enable Low Warning and set values
            ' ------------------------------------------------------
            If ChckBx_LowWarnEnb_Snd3.Checked Then

                UShortBuff = CnfgSnd23Prm.Snd2LowWarnLim
                If UShortBuff > TrckBr_LowWarn_Snd3.Maximum Then UShortBuff = TrckBr_LowWarn_Snd3.Maximum
                If UShortBuff < TrckBr_LowWarn_Snd3.Minimum Then UShortBuff = TrckBr_LowWarn_Snd3.Minimum

                TrckBr_LowWarn_Snd3.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_LowWarn_Snd3.Value = DecBuff / 10
            End If

            ' ------------------------------------------------------
            ' Check Box Enable High Alarm and set values
            ' ------------------------------------------------------
            If ChckBx_HighAlrmEnb_Snd3.Checked Then

                UShortBuff = CnfgSnd23Prm.Snd2HighAlrmLim
                If UShortBuff > TrckBr_HighAlrm_Snd3.Maximum Then UShortBuff = TrckBr_HighAlrm_Snd3.Maximum
                If UShortBuff < TrckBr_HighAlrm_Snd3.Minimum Then UShortBuff = TrckBr_HighAlrm_Snd3.Minimum

                TrckBr_HighAlrm_Snd3.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_HighAlrm_Snd3.Value = DecBuff / 10

            End If

            ' ------------------------------------------------------
            ' Check Box Enable High Warning and set values
            ' ------------------------------------------------------
            If ChckBx_HighWarnEnb_Snd3.Checked Then

                UShortBuff = CnfgSnd23Prm.Snd2HighWarnLim
                If UShortBuff > TrckBr_HighWarn_Snd3.Maximum Then UShortBuff = TrckBr_HighWarn_Snd3.Maximum
                If UShortBuff < TrckBr_HighWarn_Snd3.Minimum Then UShortBuff = TrckBr_HighWarn_Snd3.Minimum

                TrckBr_HighWarn_Snd3.Value = UShortBuff
                DecBuff = CType(UShortBuff, Decimal)
                NumUpDwn_HighWarn_Snd3.Value = DecBuff / 10

            End If

        Catch ex As Exception
            ' Failures in the Sender 3 load are reported under the title "Sender 3".
            MessageBox.Show(ex.Message, "Sender 3")
        End Try

    End Sub

#End Region


#Region "Set Sender Config RefreshLbls"


    ''' <summary>
    ''' Rebuilds Sender 1's unit and value labels from current state rather than stored
    ''' configuration. The type index comes from objSenderChart_Glb.SndTypIx(0) and the values come
    ''' from the four NumericUpDowns. The labels therefore show whatever the load or the user last
    ''' put there, including older values kept for disabled limits.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()

        Dim SndVas As Integer

        SndVas = objSenderChart_Glb.SndTypIx(0)

        ' SetUnitLblStr is called once per label with the same type index; elements 0 and 1 of its
        ' result go to the two unit labels.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(SndVas)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(SndVas)(1)


        ' Each NumericUpDown value, already scaled to tenths, is converted by CnvrtUnitToUnitStr
        ' for this sender type. The labels are filled in the order low alarm, low warning, high
        ' warning, high alarm.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, SndVas)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, SndVas)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, SndVas)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, SndVas)

    End Sub

    ''' <summary>
    ''' Does the same for Sender 2, taking its type index from SndTypIx(1).
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()

        Dim SndIx As Integer

        SndIx = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(SndIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(SndIx)(1)


        ' Sender 2's four values are converted with the Sender 2 type index, never with Sender
        ' 1's.
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, SndIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, SndIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, SndIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, SndIx)

    End Sub

    ''' <summary>
    ''' Does the same for Sender 3, taking its type index from SndTypIx(2).
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()

        Dim SndIx As Integer

        SndIx = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(SndIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(SndIx)(1)

        ' Each label reflects the current NumericUpDown value, so calling this before
        ' SetPageSnd3Config fills them would show the earlier values.
        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, SndIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, SndIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, SndIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, SndIx)

    End Sub


#End Region


#End Region

End Class
End Namespace
