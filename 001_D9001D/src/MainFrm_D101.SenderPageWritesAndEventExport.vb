' Loads the three sender configuration pages of the form from the stored parameter blocks, keeps
' their value labels in step with the alarm and warning controls, and exports the event list. For
' each sender, a packed type word is parsed into combo box selections and enable flags. The
' sender's 16-row user table is staged through ModBusRam.SndUsr_Define into its own slot of
' SndTable. Each enabled limit is clamped to its track bar's range and mirrored into a numeric
' control in tenths. The event buttons only raise the shared RequestType, RequestPending and
' FastRqstRspns flags, while the export path asks for a file and writes the grid through
' EventListSaveToCSV or EventListSaveToText.
Imports D9001D.MainControlModule
Imports D9001D.MainControlModuleData
Imports System.IO
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every control on the first sender page from CnfgSnd01Prm in a fixed order: combo boxes
    ''' from the parsed type word, then the user table into SndTable slot 0, then the input type,
    ''' names and texts, then the enable check boxes, and last the limits that those check boxes
    ''' gate.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Try
            Dim tmp_word As UShort
            Dim tmp_pars As SndTypDataPars
            Dim tmp_inp_name As String
            Dim tmp_mpv As Decimal
            Dim tmp_lmt As Int16

            ' One 16-bit word carries the sender type, the alarm level, handling and optical
            ' settings, and the four LoAlrm/LoWarn/HiAlrm/HiWarn flags; ParseSndData splits it
            ' into the tmp_pars fields used below.
            tmp_word = CnfgSnd01Prm.Snd0TypParam
            tmp_pars = ParseSndData(tmp_word)
            ' CnvrtrData01Prm.Snd0TypParam sender 1 ---> CmbBx_SndTyp_Snd1
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, tmp_pars.SndTyp)
            'CnvrtrData01Prm.Snd0TypParam level of alarm ---> CmbBx_AlrmTyp_Snd1
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, tmp_pars.AlarmLvl)
            'CnvrtrData01Prm.Snd0TypParam alarm handling ---> CmbBx_AlrmHndl_Snd1
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, tmp_pars.AlarmHnd)
            'CnvrtrData01Prm.Snd0TypParam optical alarm ---> CmbBx_OpnAlrm_Snd1
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, tmp_pars.AlarmOpn)

            ' defining the temporary table

            For i = 0 To 15
                ' The stored table is flat, with two values per row, so row i reads elements 2*i
                ' and 2*i+1; for example, row 3 takes elements 6 and 7, and row 15 takes the last
                ' pair, 30 and 31.
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd0Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd0Table(2 * i + 1)
            Next i

            ' building the sender table

            For i = 0 To 15
                ' The first index of SndTable picks the sender, 0 for this page; the copy must be
                ' complete before SetMaxValSndCntrl and CompareSender below are handed slot 0.
                SndTable(0, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(0, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            ' Set starting point for MAX Value selector by scanning through the whole sender table.
            SetMaxValSndCntrl(0)

            'The sender table is evaluated in the MainControlModule
            tmp_inp_name = CompareSender(listOfSenderValuesDict, NO_OF_IN_VALUES, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            ' CompareSender is passed CmbBx_SndTyp_Snd1.SelectedIndex, so this only works after
            ' SetCmbBxIndex has set that combo box above; its returned name then selects the
            ' matching input type entry.
            CmbBx_InpTyp_Snd1.SelectedItem = tmp_inp_name

            ' The name and the two alarm texts are stored as character arrays and turned into
            ' strings by ChrToStr before they go into the masked text boxes.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)

            ' low alarm value int

            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)

            ' high alarm value int

            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A flag checks its box only when it equals exactly 1; any other parsed value leaves
            ' the box unchecked.
            If tmp_pars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If

            If tmp_pars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            If tmp_pars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If


            If tmp_pars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            ' Both temporaries start at zero; a limit whose box is unchecked is skipped entirely,
            ' so its track bar and numeric control keep whatever values they already held.
            tmp_mpv = 0S
            tmp_lmt = 0

            ' The stored limit is clamped into the track bar's Minimum..Maximum before it is
            ' assigned, because an out-of-range Value would throw and the outer Catch would
            ' abandon every step that follows; for example, with a range of 0..1000, a stored 1200
            ' is shown as 1000.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd0LowAlrmLim
                If (tmp_lmt > TrckBr_LowAlrm_Snd1.Maximum) Then
                    tmp_lmt = TrckBr_LowAlrm_Snd1.Maximum
                End If
                If (tmp_lmt < TrckBr_LowAlrm_Snd1.Minimum) Then
                    tmp_lmt = TrckBr_LowAlrm_Snd1.Minimum
                End If
                TrckBr_LowAlrm_Snd1.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                ' The numeric control shows the clamped raw value in tenths, so a stored limit of
                ' 235 is displayed as 23.5; CDec keeps the division exact in Decimal.
                NumUpDwn_LowAlrm_Snd1.Value = tmp_mpv / 10
            End If
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd0LowWarnLim
                If (tmp_lmt > TrckBr_LowWarn_Snd1.Maximum) Then
                    tmp_lmt = TrckBr_LowWarn_Snd1.Maximum
                End If
                If (tmp_lmt < TrckBr_LowWarn_Snd1.Minimum) Then
                    tmp_lmt = TrckBr_LowWarn_Snd1.Minimum
                End If
                TrckBr_LowWarn_Snd1.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_LowWarn_Snd1.Value = tmp_mpv / 10
            End If
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd0HighAlrmLim
                If (tmp_lmt > TrckBr_HighAlrm_Snd1.Maximum) Then
                    tmp_lmt = TrckBr_HighAlrm_Snd1.Maximum
                End If
                If (tmp_lmt < TrckBr_HighAlrm_Snd1.Minimum) Then
                    tmp_lmt = TrckBr_HighAlrm_Snd1.Minimum
                End If
                TrckBr_HighAlrm_Snd1.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_HighAlrm_Snd1.Value = tmp_mpv / 10
            End If
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd0HighWarnLim
                If (tmp_lmt > TrckBr_HighWarn_Snd1.Maximum) Then
                    tmp_lmt = TrckBr_HighWarn_Snd1.Maximum
                End If
                If (tmp_lmt < TrckBr_HighWarn_Snd1.Minimum) Then
                    tmp_lmt = TrckBr_HighWarn_Snd1.Minimum
                End If
                TrckBr_HighWarn_Snd1.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_HighWarn_Snd1.Value = tmp_mpv / 10
            End If
        Catch ex As Exception
            ' Exception found for debugging
            If DebugBreakpoint Then
                ' Any exception ends the page load at the step that failed; the message box
                ' appears only when DebugBreakpoint is set, and otherwise the failure is silent.
                MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Same sequence as the first page, but it reads the Snd1 members of CnfgSnd01Prm and writes
    ''' slot 1 of SndTable and the controls suffixed _Snd2.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Try
            Dim tmp_word As UShort
            Dim tmp_pars As SndTypDataPars
            Dim tmp_inp_name As String
            Dim tmp_mpv As Decimal
            Dim tmp_lmt As Int16

            ' The second sender's packed word lives in the same parameter block as the first
            ' sender's, under Snd1TypParam.
            tmp_word = CnfgSnd01Prm.Snd1TypParam
            tmp_pars = ParseSndData(tmp_word)
            ' CnvrtrData01Prm.Snd1TypParam sender ---> CmbBx_SndTyp_Snd2
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, tmp_pars.SndTyp)
            'CnvrtrData01Prm.Snd1TypParam level of alarm ---> CmbBx_AlrmTyp_Snd2
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, tmp_pars.AlarmLvl)
            'CnvrtrData01Prm.Snd1TypParam alarm handling ---> CmbBx_AlrmHndl_Snd2
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, tmp_pars.AlarmHnd)
            'CnvrtrData01Prm.Snd1TypParam optical alarm ---> CmbBx_OpnAlrm_Snd2
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, tmp_pars.AlarmOpn)

            ' defining the temporary table

            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd1Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd1Table(2 * i + 1)
            Next i

            ' building the sender table

            For i = 0 To 15
                ' Slot 1 belongs to this page; SetMaxValSndCntrl and CompareSender below are given
                ' the same index 1.
                SndTable(1, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(1, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            ' Setting starting point for MAX Value selector by scanning through the whole sender table.
            SetMaxValSndCntrl(1)

            'The user defined sender table is evaluated in the MainControlModule
            tmp_inp_name = CompareSender(listOfSenderValuesDict, NO_OF_IN_VALUES, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = tmp_inp_name

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)

            ' low alarm value int

            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)

            ' high alarm value int

            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            If tmp_pars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If


            If tmp_pars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If

            If tmp_pars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If

            If tmp_pars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If

            tmp_mpv = 0S
            tmp_lmt = 0

            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd1LowAlrmLim
                If (tmp_lmt > TrckBr_LowAlrm_Snd2.Maximum) Then
                    tmp_lmt = TrckBr_LowAlrm_Snd2.Maximum
                End If
                If (tmp_lmt < TrckBr_LowAlrm_Snd2.Minimum) Then
                    tmp_lmt = TrckBr_LowAlrm_Snd2.Minimum
                End If
                TrckBr_LowAlrm_Snd2.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_LowAlrm_Snd2.Value = tmp_mpv / 10
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd1LowWarnLim
                If (tmp_lmt > TrckBr_LowWarn_Snd2.Maximum) Then
                    tmp_lmt = TrckBr_LowWarn_Snd2.Maximum
                End If
                If (tmp_lmt < TrckBr_LowWarn_Snd2.Minimum) Then
                    tmp_lmt = TrckBr_LowWarn_Snd2.Minimum
                End If
                TrckBr_LowWarn_Snd2.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_LowWarn_Snd2.Value = tmp_mpv / 10
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd1HighAlrmLim
                If (tmp_lmt > TrckBr_HighAlrm_Snd2.Maximum) Then
                    tmp_lmt = TrckBr_HighAlrm_Snd2.Maximum
                End If
                If (tmp_lmt < TrckBr_HighAlrm_Snd2.Minimum) Then
                    tmp_lmt = TrckBr_HighAlrm_Snd2.Minimum
                End If
                TrckBr_HighAlrm_Snd2.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_HighAlrm_Snd2.Value = tmp_mpv / 10
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                tmp_lmt = CnfgSnd01Prm.Snd1HighWarnLim
                If (tmp_lmt > TrckBr_HighWarn_Snd2.Maximum) Then
                    tmp_lmt = TrckBr_HighWarn_Snd2.Maximum
                End If
                If (tmp_lmt < TrckBr_HighWarn_Snd2.Minimum) Then
                    tmp_lmt = TrckBr_HighWarn_Snd2.Minimum
                End If
                TrckBr_HighWarn_Snd2.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_HighWarn_Snd2.Value = tmp_mpv / 10
            End If
        Catch ex As Exception
            ' Exception found for debugging
            If DebugBreakpoint Then
                MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Same sequence again for the third page, but the source is the Snd2 members of the second
    ''' parameter block, CnfgSnd23Prm, and the target is slot 2 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Try
            Dim tmp_word As UShort
            Dim tmp_pars As SndTypDataPars
            Dim tmp_inp_name As String
            Dim tmp_mpv As Decimal
            Dim tmp_lmt As Int16

            ' The third page reads CnfgSnd23Prm rather than CnfgSnd01Prm; inside that block, the
            ' members are numbered from Snd2.
            tmp_word = CnfgSnd23Prm.Snd2TypParam
            tmp_pars = ParseSndData(tmp_word)
            ' CnvrtrData23Prm.Snd2Prm sender ---> CmbBx_SndTyp_Snd3
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, tmp_pars.SndTyp)
            'CnvrtrData23Prm.Snd2Prm.Snd2TypParam level of alarm ---> CmbBx_AlrmTyp_Snd3
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, tmp_pars.AlarmLvl)
            'CnvrtrData23Prm.Snd2Prm.Snd2TypParam alarm handling ---> CmbBx_AlrmHndl_Snd3
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, tmp_pars.AlarmHnd)
            'CnvrtrData23Prm.Snd2Prm.Snd2TypParam optical alarm ---> CmbBx_OpnAlrm_Snd3
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, tmp_pars.AlarmOpn)

            ' defining the temporary table

            For i = 0 To 15
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd2Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd2Table(2 * i + 1)
            Next i

            ' building the sender table

            For i = 0 To 15
                ' Slot 2 of SndTable is shared with SetMaxValSndCntrl(2) and CompareSender(..., 2,
                ' ...) below.
                SndTable(2, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(2, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            ' Set starting point for MAX Value selector by scanning through the whole sender table.
            SetMaxValSndCntrl(2)

            'The user defined sender table is evaluated in the MainControlModule
            tmp_inp_name = CompareSender(listOfSenderValuesDict, NO_OF_IN_VALUES, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = tmp_inp_name

            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)

            ' low alarm value int

            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)

            ' high alarm value int

            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            If tmp_pars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If


            If tmp_pars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If

            If tmp_pars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If

            If tmp_pars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            tmp_mpv = 0S
            tmp_lmt = 0

            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                tmp_lmt = CnfgSnd23Prm.Snd2LowAlrmLim
                If (tmp_lmt > TrckBr_LowAlrm_Snd3.Maximum) Then
                    tmp_lmt = TrckBr_LowAlrm_Snd3.Maximum
                End If
                If (tmp_lmt < TrckBr_LowAlrm_Snd3.Minimum) Then
                    tmp_lmt = TrckBr_LowAlrm_Snd3.Minimum
                End If
                TrckBr_LowAlrm_Snd3.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_LowAlrm_Snd3.Value = tmp_mpv / 10
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                tmp_lmt = CnfgSnd23Prm.Snd2LowWarnLim
                If (tmp_lmt > TrckBr_LowWarn_Snd3.Maximum) Then
                    tmp_lmt = TrckBr_LowWarn_Snd3.Maximum
                End If
                If (tmp_lmt < TrckBr_LowWarn_Snd3.Minimum) Then
                    tmp_lmt = TrckBr_LowWarn_Snd3.Minimum
                End If
                TrckBr_LowWarn_Snd3.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_LowWarn_Snd3.Value = tmp_mpv / 10
            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                tmp_lmt = CnfgSnd23Prm.Snd2HighAlrmLim
                If (tmp_lmt > TrckBr_HighAlrm_Snd3.Maximum) Then
                    tmp_lmt = TrckBr_HighAlrm_Snd3.Maximum
                End If
                If (tmp_lmt < TrckBr_HighAlrm_Snd3.Minimum) Then
                    tmp_lmt = TrckBr_HighAlrm_Snd3.Minimum
                End If
                TrckBr_HighAlrm_Snd3.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_HighAlrm_Snd3.Value = tmp_mpv / 10
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                tmp_lmt = CnfgSnd23Prm.Snd2HighWarnLim
                If (tmp_lmt > TrckBr_HighWarn_Snd3.Maximum) Then
                    tmp_lmt = TrckBr_HighWarn_Snd3.Maximum
                End If
                If (tmp_lmt < TrckBr_HighWarn_Snd3.Minimum) Then
                    tmp_lmt = TrckBr_HighWarn_Snd3.Minimum
                End If
                TrckBr_HighWarn_Snd3.Value = tmp_lmt
                tmp_mpv = CDec(tmp_lmt)
                NumUpDwn_HighWarn_Snd3.Value = tmp_mpv / 10
            End If
        Catch ex As Exception
            ' Exception found for debugging
            If DebugBreakpoint Then
                MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ' Refresh unit text

    Private Sub Rfrsh_Snd1_ValLbl()
        ' Rebuilds the first page's unit and value labels from the current numeric controls, so it
        ' has to run after those controls change, for example after SetPageSnd1Config, or the
        ' labels show old values.
        Dim tmp_ix As Integer

        ' The unit depends on the sender type index that objSenderChart_Glb keeps for sender 0,
        ' not on the combo box directly.
        tmp_ix = objSenderChart_Glb.SndTypIx(0)

        ' SetUnitLblStr returns at least two strings for a type index, and element 0 and element 1
        ' go to the two unit labels; it is called once per label.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(tmp_ix)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(tmp_ix)(1)

        ' Each label converts the numeric control's value, which is already in tenths of the
        ' stored limit, through CnvrtUnitToUnitStr with the same type index that chose the units.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), tmp_ix)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), tmp_ix)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), tmp_ix)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), tmp_ix)
    End Sub

    ''' <summary>
    ''' Second page version of the label refresh, using type index slot 1.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim tmp_ix As Integer

        tmp_ix = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(tmp_ix)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(tmp_ix)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd2.Value), tmp_ix)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd2.Value), tmp_ix)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd2.Value), tmp_ix)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd2.Value), tmp_ix)
    End Sub

    ''' <summary>
    ''' Third page version of the label refresh, using type index slot 2.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim tmp_ix As Integer

        tmp_ix = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(tmp_ix)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(tmp_ix)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd3.Value), tmp_ix)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd3.Value), tmp_ix)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd3.Value), tmp_ix)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd3.Value), tmp_ix)

    End Sub

    ''' <summary>
    ''' Does no communication itself; when AllEvntEnb is set, it marks request type 7 as pending
    ''' with the fast response flag, and otherwise the click is ignored.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb Then
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True

        End If
    End Sub

    ' converting events to string and putting it to the grid

    Private Sub EventRead()
        ' Only forwards to GetAllEvents_D100.
        GetAllEvents_D100()
    End Sub

    ''' <summary>
    ''' Asks the user for a target file and writes the event grid as CSV or text, depending on the
    ''' filter they picked; on success it remembers the chosen folder for the next save.
    ''' </summary>
    Private Sub EventWriteToFile()
        Dim SFD As SaveFileDialog
        Dim rtrn_vl As Boolean
        Dim brw_file_name As FileInfo
        Dim ArrayHead() As String
        Try
            SFD = New SaveFileDialog()
            ReDim ArrayHead(DtGrdVw_Event.ColumnCount)
            With SFD
                .Title = MainControlModule.languageDict("EventsSaveToFile")
                .AddExtension = True
                ' The filter order makes CSV entry 1 and text entry 2, and FilterIndex reports the
                ' one the user picked.
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                ' FileSaveTime is a shared field, so the time stamp in the suggested name and the
                ' date and time written into the CSV header by EventListSaveToCSV come from the
                ' same moment.
                FileSaveTime = Now
                ' Builds EventRecord_, the device type name, _ID, the slave address padded to
                ' three digits (address 5 becomes 005), and then the save date as ddMMyy and the
                ' time as HHmmss.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & _
                      String.Format("{0:000}", MBSlvAddrVar) & "_" & _
                      String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Only the filter picked in the dialog decides the format, not the extension
                    ' typed into the name; any choice other than FltrCSV goes to the text writer.
                    If SFD.FilterIndex = FltrCSV Then
                        rtrn_vl = EventListSaveToCSV(.FileName, DtGrdVw_Event)
                        If rtrn_vl Then
                            MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, MainControlModule.languageDict("EventsSaveToFile"))
                            brw_file_name = New FileInfo(.FileName)
                            ' Storing the folder both in EvntRcrdPathStr and in My.Settings makes
                            ' the next dialog open there through InitialDirectory; when a write
                            ' fails, the previous folder is kept.
                            EvntRcrdPathStr = brw_file_name.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        rtrn_vl = EventListSaveToText(.FileName, DtGrdVw_Event)
                        If rtrn_vl Then
                            MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, MainControlModule.languageDict("EventsSaveToFile"))
                            brw_file_name = New FileInfo(.FileName)
                            EvntRcrdPathStr = brw_file_name.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    End If
                End If
                ' Dispose is reached after either dialog result, Cancel included, as long as
                ' nothing above has thrown.
                .Dispose()
            End With
        Catch ex As Exception
            ' Exception found for debugging
            If DebugBreakpoint Then
                MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the read button, but with request type 8, and likewise only when AllEvntEnb
    ''' is set.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb Then
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ' save into file

    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        ' Writes the grid as semicolon-separated quoted fields in UTF-8 with a byte order mark:
        ' four header lines, a blank line, the column header row, and then the data rows. It
        ' returns True after the writer is closed and False if any step outside the per-cell Try
        ' throws.
        Dim tulostus As System.IO.StreamWriter

        'rivin caracterit
        Dim apu As String, rowTeksti As String, columnTeksti As String, column As String
        'dataGridView row ja columns laskur
        Dim i, j As Integer
        Dim teksti As String
        Dim element_pos As Integer

        Try
            apu = ""
            teksti = ""
            rowTeksti = ""
            columnTeksti = ""
            column = ""
            Dim SColon As String

            'Seuraava lause määrittelee csv tiedoston elimetterin. 
            'Vaihtoehdot: 
            '       ";" (PUOLIPISTE), jota EXCEL käyttää.
            '       "//0" on Tabulaattori maerite
            '       "." (PISTE)
            Const Quotes = """" 'Lainausmerkit
            ' Every field is wrapped in double quotes and followed by a semicolon, so each line
            ' also ends with a semicolon, for example "Device Type : ";"name";
            SColon = ";" 'Puolipiste formaatin erotus merkkinä

            ' Append is False, so choosing an existing file replaces its old content
            ' instead of adding a new block after it.
            tulostus = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' The header rows pair a fixed English label with a value, and the date and time come
            ' from FileSaveTime set by the caller rather than from the moment of writing.
            apu = "" & Quotes & "Device Type : " & Quotes & SColon & Quotes & DeviceTypNm(DeviceType) & Quotes & SColon 'tulostaa Header informaation filuun
            tulostus.WriteLine(apu)
            apu = "" & Quotes & "Device Address : " & Quotes & SColon & Quotes & MBSlvAddrVar.ToString & Quotes & SColon 'tulostaa Header informaation filuun
            tulostus.WriteLine(apu)
            apu = "" & Quotes & "File Save Date : " & Quotes & SColon & Quotes & String.Format("{0:dd.MM.yy}", FileSaveTime) & Quotes & SColon 'tulostaa Header informaation filuun
            tulostus.WriteLine(apu)
            apu = "" & Quotes & "File Save Time : " & Quotes & SColon & Quotes & String.Format("{0:HH.mm.ss}", FileSaveTime) & Quotes & SColon 'tulostaa Header informaation filuun
            tulostus.WriteLine(apu)
            tulostus.WriteLine()
            apu = ""
            ' The header text of every column is collected once into columnTeksti, so the same row
            ' can be written again after every 25 data rows.
            For i = 0 To Dgv.Columns.Count - 1
                columnTeksti = columnTeksti & Quotes & String.Format("{0}", Dgv.Columns(i).HeaderText) & Quotes & SColon
            Next
            tulostus.WriteLine(columnTeksti)
            element_pos = 0
            ' The loop stops at RowCount - 2, leaving out the last grid row, which is the empty
            ' new-entry row when user row adding is on; a grid with 0 or 1 rows gives a file with
            ' only the header lines and the column row.
            For j = 0 To Dgv.RowCount - 2
                rowTeksti = ""
                For i = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing gives an empty field, so the later
                        ' columns keep their places.
                        apu = Convert.ToString(Dgv.Rows(j).Cells(i).Value)
                        teksti = apu
                        ' removes the carriage return from string 
                        While teksti.Contains(Chr(&HD) + Chr(&HA))
                            ' InStr is 1-based, so element_pos is the 1-based position of the
                            ' carriage return, which is also the 0-based index of the line feed
                            ' that follows it.
                            element_pos = InStr(teksti, Chr(&HD) + Chr(&HA))
                            ' Keeps the text before the pair, puts a space in its place, and keeps
                            ' the text after the line feed; for example, "ab" CR LF "cd" (length
                            ' 6) gives element_pos 3, so Substring(0,2) is "ab", Substring(4,2) is
                            ' "cd", and the result is "ab cd". A lone CR or LF is left as it is.
                            teksti = teksti.Substring(0, element_pos - 1) + " " + teksti.Substring(element_pos + 1, teksti.Length - element_pos - 1)
                        End While
                        ' The cell text is wrapped in quotes as it stands, with no change to any
                        ' quote characters inside it.
                        rowTeksti = rowTeksti & Quotes & String.Format("{0}", teksti) & Quotes & SColon
                    Catch ex As Exception
                        ' A failing cell shows its message and drops out of the row, so that line
                        ' has one field fewer, while the rest of the row and the file are still
                        ' written.
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                tulostus.WriteLine(rowTeksti)
                ' After every 25th data row (j = 24, 49 and so on) a blank line and the column row
                ' are repeated; with exactly 50 rows, the repeat also lands after the last row.
                If (j + 1) Mod 25 = 0 Then
                    tulostus.WriteLine()
                    tulostus.WriteLine(columnTeksti)
                End If
            Next
            ' The file is only complete once Close flushes the writer, and True is returned only
            ' after that.
            tulostus.Close()
        Catch ex As Exception
            ' Exception found for debugging
            If DebugBreakpoint Then
                System.Windows.Forms.MessageBox.Show("MainFrm_D100/EventListSaveToCSV()" & vbNewLine &
                                                      ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Exceptions outside the per-cell Try end the export with False, and the message box
            ' is shown only when DebugBreakpoint is set.
            Return False
        End Try
        Return True
    End Function

End Class
End Namespace
