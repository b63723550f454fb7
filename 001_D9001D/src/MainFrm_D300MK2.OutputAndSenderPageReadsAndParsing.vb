' Copies the output and sender pages of the configuration form into shared parameter structures,
' and converts the 16-bit words those structures hold. Each sender page method builds a
' SndTypDataPars from its controls and packs it with RevParseSndData. It then copies that sender's
' SndTable row, blanks the fixed-size name and alarm text buffers with FlushToChr, and fills them
' from StrToChr. ParseInputData/RevParseInputData and ParseSndData/RevParseSndData are inverse
' pairs over fixed bit layouts. Every method catches its own exceptions, shows a message box only
' when DebugON is set, and swallows the error otherwise.
Imports System.IO.Ports
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "*** Function's ***"

#Region "*** Stream2MaskTbox - ParseInputData - ParseSndData - ParseMulFunc ***"
    ''' <summary>
    ''' Stores the selected index of the four standard output combo boxes in DigOUTParam slots 0 to
    ''' 3, in order. An unselected combo box reports -1, and that value is stored as is. Slots 4 to
    ''' 7 are left untouched by this method.
    ''' </summary>
    Private Sub GetPageStdOutConfig()
        Try

            CnfgIOPrm.DigOUTParam(0) = CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex
            CnfgIOPrm.DigOUTParam(1) = CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex
            CnfgIOPrm.DigOUTParam(2) = CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex
            CnfgIOPrm.DigOUTParam(3) = CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex

        Catch ex As Exception
            If DebugON Then
                MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Fills DigOUTParam slots 8 to 39 from 32 extended output combo boxes, one slot per box. The
    ''' number in a control's name does not follow the slot order: DigOUT37 feeds slot 16 and
    ''' DigOUT38 feeds slot 25, with the rest shifted around them. Match by slot index when adding
    ''' or moving a control.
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
            CnfgIOPrm.DigOUTParam(16) = CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex
            CnfgIOPrm.DigOUTParam(17) = CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex
            CnfgIOPrm.DigOUTParam(18) = CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex
            CnfgIOPrm.DigOUTParam(19) = CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex
            CnfgIOPrm.DigOUTParam(20) = CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex
            CnfgIOPrm.DigOUTParam(21) = CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex
            CnfgIOPrm.DigOUTParam(22) = CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex
            CnfgIOPrm.DigOUTParam(23) = CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex
            CnfgIOPrm.DigOUTParam(24) = CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex
            CnfgIOPrm.DigOUTParam(25) = CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex
            CnfgIOPrm.DigOUTParam(26) = CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex
            CnfgIOPrm.DigOUTParam(27) = CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex
            CnfgIOPrm.DigOUTParam(28) = CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex
            CnfgIOPrm.DigOUTParam(29) = CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex
            CnfgIOPrm.DigOUTParam(30) = CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex
            CnfgIOPrm.DigOUTParam(31) = CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex
            CnfgIOPrm.DigOUTParam(32) = CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex
            CnfgIOPrm.DigOUTParam(33) = CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex
            CnfgIOPrm.DigOUTParam(34) = CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex
            CnfgIOPrm.DigOUTParam(35) = CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex
            CnfgIOPrm.DigOUTParam(36) = CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex
            CnfgIOPrm.DigOUTParam(37) = CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex
            CnfgIOPrm.DigOUTParam(38) = CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex
            CnfgIOPrm.DigOUTParam(39) = CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex

        Catch ex As Exception
            If DebugON Then
                MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Collects the sender 1 page into the Snd0 fields of CnfgSnd01Prm. Each of the four limits is
    ''' written only when its enable box is checked. Otherwise the matching flag bit and the limit
    ''' are both set to 0. An enabled limit is stored as the control value times ten, so 12.5 on
    ''' screen becomes 125.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Try

            Dim SndTypParam As UInt16
            ' Assigning Nothing gives an all-zero structure, so any field not set below packs as
            ' zero bits.
            Dim SndDatPars As SndTypDataPars = Nothing

            SndDatPars.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' Forcing UnUsed to 0 keeps bits 4 to 6 of the packed word clear.
            SndDatPars.UnUsed = 0
            SndDatPars.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SndDatPars.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SndDatPars.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                SndDatPars.LoAlrm = 1
                CnfgSnd01Prm.Snd0LowAlrmLim = NumUpDwn_LowAlrm_Snd1.Value * 10
            Else
                SndDatPars.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                SndDatPars.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = NumUpDwn_LowWarn_Snd1.Value * 10
            Else
                SndDatPars.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                SndDatPars.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = NumUpDwn_HighAlrm_Snd1.Value * 10
            Else
                SndDatPars.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                SndDatPars.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = NumUpDwn_HighWarn_Snd1.Value * 10
            Else
                SndDatPars.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If

            ' Packs the nine fields into one 16-bit word; the bit layout is the one
            ' RevParseSndData builds.
            SndTypParam = RevParseSndData(SndDatPars)
            CnfgSnd01Prm.Snd0TypParam = SndTypParam


            ' Flattens the 16 value pairs of SndTable row 0 into the one-dimensional Snd0Table.
            ' Pair i lands at indexes 2i and 2i+1, so pair 3 fills indexes 6 and 7.
            For i As Integer = 0 To 15
                CnfgSnd01Prm.Snd0Table(2 * i) = SndTable(0, i, 0)
                CnfgSnd01Prm.Snd0Table(2 * i + 1) = SndTable(0, i, 1)
            Next i


            ' Blanking the three text buffers first means a text shorter than its buffer leaves
            ' trailing spaces, not bytes from an earlier name.
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ' Copies the typed characters over the start of the blanked buffer. If the text has
            ' more characters than the buffer holds, the index goes out of range and the Catch
            ' skips every copy after it.
            Dim CharTable() As Byte = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd01Prm.Snd0NameStr(i) = CharTable(i)
            Next i
            CharTable = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(i) = CharTable(i)
            Next i
            CharTable = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(i) = CharTable(i)
            Next i

        Catch ex As Exception
            If DebugON Then
                MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as the sender 1 page, applied to the sender 2 controls. Results go to the Snd1
    ''' fields of CnfgSnd01Prm, and the table comes from SndTable row 1.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Try

            Dim SndTypParam As UInt16
            Dim SndDatPars As SndTypDataPars = Nothing

            SndDatPars.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SndDatPars.UnUsed = 0
            SndDatPars.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndDatPars.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndDatPars.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                SndDatPars.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = NumUpDwn_LowAlrm_Snd2.Value * 10
            Else
                SndDatPars.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                SndDatPars.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = NumUpDwn_LowWarn_Snd2.Value * 10
            Else
                SndDatPars.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                SndDatPars.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = NumUpDwn_HighAlrm_Snd2.Value * 10
            Else
                SndDatPars.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                SndDatPars.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = NumUpDwn_HighWarn_Snd2.Value * 10
            Else
                SndDatPars.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' The packed word for sender 2 goes into Snd1TypParam, alongside sender 1 in the same
            ' structure.
            SndTypParam = RevParseSndData(SndDatPars)
            CnfgSnd01Prm.Snd1TypParam = SndTypParam

            ' Interleaves SndTable row 1 the same way, pair i to indexes 2i and 2i+1 of Snd1Table.
            For i As Integer = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * i) = SndTable(1, i, 0)
                CnfgSnd01Prm.Snd1Table(2 * i + 1) = SndTable(1, i, 1)
            Next i

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            Dim CharTable() As Byte = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd01Prm.Snd1NameStr(i) = CharTable(i)
            Next i
            CharTable = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(i) = CharTable(i)
            Next i
            CharTable = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(i) = CharTable(i)
            Next i

        Catch ex As Exception
            If DebugON Then
                MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same steps again for the sender 3 page. Results go to the Snd2 fields of CnfgSnd23Prm, and
    ''' the table comes from SndTable row 2.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Try

            Dim SndTypParam As UInt16
            Dim SndDatPars As SndTypDataPars = Nothing

            SndDatPars.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SndDatPars.UnUsed = 0
            SndDatPars.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SndDatPars.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SndDatPars.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                SndDatPars.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = NumUpDwn_LowAlrm_Snd3.Value * 10
            Else
                SndDatPars.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                SndDatPars.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = NumUpDwn_LowWarn_Snd3.Value * 10
            Else
                SndDatPars.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                SndDatPars.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = NumUpDwn_HighAlrm_Snd3.Value * 10
            Else
                SndDatPars.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                SndDatPars.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = NumUpDwn_HighWarn_Snd3.Value * 10
            Else
                SndDatPars.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            SndTypParam = RevParseSndData(SndDatPars)
            CnfgSnd23Prm.Snd2TypParam = SndTypParam

            ' Interleaves SndTable row 2 into Snd2Table, pair i to indexes 2i and 2i+1.
            For i As Integer = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * i) = SndTable(2, i, 0)
                CnfgSnd23Prm.Snd2Table(2 * i + 1) = SndTable(2, i, 1)
            Next i

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

            Dim CharTable() As Byte = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd23Prm.Snd2NameStr(i) = CharTable(i)
            Next i
            CharTable = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(i) = CharTable(i)
            Next i
            CharTable = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For i As Integer = 0 To CharTable.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(i) = CharTable(i)
            Next i

        Catch ex As Exception
            If DebugON Then
                MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Splits an input configuration word into seven fields. The layout is bits 0-6 InpFunc, bit 7
    ''' LatchTyp, bits 8-9 AlarmTyp, bits 10-11 SmplTyp, bit 12 ContcTyp, bit 13 SwtchTyp and bits
    ''' 14-15 InpDly. For example, &amp;H4185 gives InpFunc 5, LatchTyp 1, AlarmTyp 1, SmplTyp 0,
    ''' ContcTyp 0, SwtchTyp 0 and InpDly 1.
    ''' </summary>
    Private Function ParseInputData(Val As UInt16) As INDataPars
        Dim Strctr As INDataPars = Nothing
        Dim TmpVar As UInt16
        Try

            TmpVar = Val

            ' Each field is masked to its width, then the working copy is shifted right by that
            ' width so the next field starts at bit 0. Changing a field's width means changing
            ' both its mask and the shift after it.
            Strctr.InpFunc = TmpVar And &H7F
            TmpVar >>= 7
            Strctr.LatchTyp = TmpVar And &H1
            TmpVar >>= 1
            Strctr.AlarmTyp = TmpVar And &H3
            TmpVar >>= 2
            Strctr.SmplTyp = TmpVar And &H3
            TmpVar >>= 2
            Strctr.ContcTyp = TmpVar And &H1
            TmpVar >>= 1
            Strctr.SwtchTyp = TmpVar And &H1
            TmpVar >>= 1
            Strctr.InpDly = TmpVar And &H3

            ParseInputData = Strctr

        Catch ex As Exception
            If DebugON Then
                MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' On any failure the caller gets a fully zeroed structure rather than partly filled
            ' fields.
            Strctr.InpFunc = 0
            Strctr.LatchTyp = 0
            Strctr.AlarmTyp = 0
            Strctr.SmplTyp = 0
            Strctr.ContcTyp = 0
            Strctr.SwtchTyp = 0
            Strctr.InpDly = 0
            ParseInputData = Strctr
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the input word from an INDataPars using the layout ParseInputData reads. Each field
    ''' is shifted into place and masked, so an oversized value cannot spill into a neighbour:
    ''' AlarmTyp 5 becomes &amp;H500 And &amp;H300, keeping only &amp;H100. The masks do not
    ''' overlap, so adding the pieces equals OR-ing them. The fields from &amp;H4185 rebuild to
    ''' &amp;H4185.
    ''' </summary>
    Private Function RevParseInputData(Strctr As INDataPars) As UInt16
        Dim TmpVar As INDataPars
        Dim Val As UInt16
        Try

            Val = 0
            TmpVar = Strctr
            Val = Strctr.InpFunc And &H7F
            Val = Val + ((Strctr.LatchTyp << 7) And &H80)
            Val = Val + ((Strctr.AlarmTyp << 8) And &H300)
            Val = Val + ((Strctr.SmplTyp << 10) And &HC00)
            Val = Val + ((Strctr.ContcTyp << 12) And &H1000)
            Val = Val + ((Strctr.SwtchTyp << 13) And &H2000)
            Val = Val + ((Strctr.InpDly << 14) And &HC000)

            RevParseInputData = Val

        Catch ex As Exception
            If DebugON Then
                MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Nothing converts to 0 for UInt16, so a failure returns a word with every field
            ' cleared.
            RevParseInputData = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Splits a sender type word into nine fields. The layout is bits 0-3 SndTyp, bits 4-6 UnUsed,
    ''' bit 7 AlarmLvl, bits 8-9 AlarmHnd, bits 10-11 AlarmOpn, then one bit each at 12 to 15 for
    ''' LoAlrm, LoWarn, HiAlrm and HiWarn. For example, &amp;H9283 gives SndTyp 3, UnUsed 0,
    ''' AlarmLvl 1, AlarmHnd 2, AlarmOpn 0, LoAlrm 1, LoWarn 0, HiAlrm 0 and HiWarn 1.
    ''' </summary>
    Private Function ParseSndData(Val As UInt16) As SndTypDataPars
        Dim Strctr As SndTypDataPars = Nothing
        Dim TmpVar As UInt16
        Try

            TmpVar = Val

            Strctr.SndTyp = TmpVar And &HF
            TmpVar >>= 4
            Strctr.UnUsed = TmpVar And &H7
            TmpVar >>= 3
            Strctr.AlarmLvl = TmpVar And &H1
            TmpVar >>= 1
            Strctr.AlarmHnd = TmpVar And &H3
            TmpVar >>= 2
            Strctr.AlarmOpn = TmpVar And &H3
            TmpVar >>= 2
            Strctr.LoAlrm = TmpVar And &H1
            TmpVar >>= 1
            Strctr.LoWarn = TmpVar And &H1
            TmpVar >>= 1
            Strctr.HiAlrm = TmpVar And &H1
            TmpVar >>= 1
            Strctr.HiWarn = TmpVar And &H1

            ParseSndData = Strctr

        Catch ex As Exception
            If DebugON Then
                MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' A failure yields an all-zero structure, which reads as no alarm or warning enabled.
            Strctr.SndTyp = 0
            Strctr.UnUsed = 0
            Strctr.AlarmLvl = 0
            Strctr.AlarmHnd = 0
            Strctr.AlarmOpn = 0
            Strctr.LoAlrm = 0
            Strctr.LoWarn = 0
            Strctr.HiAlrm = 0
            Strctr.HiWarn = 0

            ParseSndData = Strctr
        End Try

    End Function

    ''' <summary>
    ''' Packs a SndTypDataPars back into the layout ParseSndData reads, masking each shifted field
    ''' to its own bits. For example, SndTyp 2, AlarmLvl 1, AlarmHnd 1 and LoAlrm 1 give 2 +
    ''' &amp;H80 + &amp;H100 + &amp;H1000 = &amp;H1182.
    ''' </summary>
    Private Function RevParseSndData(Strctr As SndTypDataPars) As UInt16
        Dim TmpVar As SndTypDataPars
        Dim Val As UInt16
        Try

            Val = 0
            TmpVar = Strctr
            Val = Strctr.SndTyp And &HF
            Val = Val + ((Strctr.UnUsed << 4) And &H70)
            Val = Val + ((Strctr.AlarmLvl << 7) And &H80)
            Val = Val + ((Strctr.AlarmHnd << 8) And &H300)
            Val = Val + ((Strctr.AlarmOpn << 10) And &HC00)
            Val = Val + ((Strctr.LoAlrm << 12) And &H1000)
            Val = Val + ((Strctr.LoWarn << 13) And &H2000)
            Val = Val + ((Strctr.HiAlrm << 14) And &H4000)
            Val = Val + ((Strctr.HiWarn << 15) And &H8000)

            RevParseSndData = Val

        Catch ex As Exception
            If DebugON Then
                MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            RevParseSndData = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a string with one character per byte through Chr, so padding bytes such as trailing
    ''' spaces stay in the result. An empty array gives an empty string.
    ''' </summary>
    Private Function ChrToStr(ChrBuf() As Byte) As String
        Dim CharLine As String
        Try

            CharLine = ""
            For i As Integer = 0 To ChrBuf.Length - 1
                ' Concatenation makes a new string on every pass; the fixed buffers used here are
                ' short.
                CharLine = CharLine & Chr(ChrBuf(i))
            Next

            ChrToStr = CharLine

        Catch ex As Exception
            If DebugON Then
                MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ChrToStr = ""
        End Try
    End Function

    ''' <summary>
    ''' Turns a string into a byte array of the same length, holding each character's Asc code. An
    ''' empty string yields an empty array, so the callers' copy loops do nothing.
    ''' </summary>
    Private Function StrToChr(LcdStr As String) As Byte()
        Dim RetBuf() As Byte
        Try

            ' ReDim takes the upper bound, so Length - 1 gives exactly one slot per character, and
            ' -1 gives an empty array.
            ReDim RetBuf(LcdStr.Length - 1)
            ' Mid is 1-based, so i runs from 1 to Length and each code is stored at i - 1.
            For i As Integer = 1 To LcdStr.Length
                Dim TmpVar As Byte = Asc(Mid(LcdStr, i, 1))
                RetBuf(i - 1) = TmpVar
            Next

            StrToChr = RetBuf

        Catch ex As Exception
            If DebugON Then
                MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' If a code does not fit in a Byte, the conversion throws and the caller gets an
            ' all-zero array of the string's length instead.
            ReDim RetBuf(LcdStr.Length - 1)
            StrToChr = RetBuf
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every byte of the buffer in place with the code of FlsChr. The caller's array
    ''' holds only that character after the call, and an empty array is left as it is.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, FlsChr As Char)
        Try

            For i As Integer = 0 To ChrBuf.Length - 1
                ChrBuf(i) = Asc(FlsChr)
            Next i

        Catch ex As Exception
            If DebugON Then
                MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
