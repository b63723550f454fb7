' Fills the sender pages 3 to 6 of the form from the sender configuration records, where page N
' reads the record fields numbered N-1 and writes block N-1 of SndTable. Each method decodes the
' packed type word with ParseSndData, sets the type and alarm combo boxes, and copies the 16-point
' table through ModBusRam.SndUsr_Define into SndTable. It then picks the input-type entry returned
' by CompareSender and fills the name and alarm texts. Limit enable boxes follow the decoded
' flags, and only enabled limits are loaded into the track bar (raw value) and the numeric box
' (raw value divided by ten). ModBusRam.SndUsr_Define is shared scratch that every method
' overwrites, and any exception ends a method silently with its page partly filled.
Namespace D9001D
Partial Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads page 3 from the Snd2 fields of CnfgSnd23Prm and from block 2 of SndTable; the three
    ''' methods below repeat the same steps for the next senders.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Try
            Dim sndIndx As Integer
            Dim tmpParam As UShort = CnfgSnd23Prm.Snd2TypParam
            ' ParseSndData splits the single UShort type word into the fields used below: the type
            ' and alarm settings for the combo boxes and the four limit enable flags.
            Dim sndData As SndTypDataPars = ParseSndData(tmpParam)

            ' The type combo is set before CompareSender runs, because its SelectedIndex is one of
            ' that call's inputs.
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, sndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, sndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, sndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, sndData.AlarmOpn)

            ' The flat table holds 16 points as consecutive pairs: point i sits at entries 2i and
            ' 2i+1, so point 3 reads entries 6 and 7 into columns 0 and 1.
            For sndIndx = 0 To 15
                ModBusRam.SndUsr_Define(sndIndx, 0) = CnfgSnd23Prm.Snd2Table(2 * sndIndx)
                ModBusRam.SndUsr_Define(sndIndx, 1) = CnfgSnd23Prm.Snd2Table(2 * sndIndx + 1)
            Next
            ' SndTable keeps one 16-by-2 block per sender. This page writes block 2, and the block
            ' must be filled before CompareSender reads it.
            For sndIndx = 0 To 15
                SndTable(2, sndIndx, 0) = ModBusRam.SndUsr_Define(sndIndx, 0)
                SndTable(2, sndIndx, 1) = ModBusRam.SndUsr_Define(sndIndx, 1)
            Next

            ' Runs before the limit blocks below, which clamp against the track bars' current
            ' Minimum and Maximum.
            SetMaxValSndCntrl(2)
            ' CompareSender receives the point count 16, the whole SndTable with this sender's
            ' block index, and the chosen type index. Its returned text becomes the selected
            ' input-type entry.
            Dim msgSelectedSender As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = msgSelectedSender
            ' ChrToStr turns the stored character fields into display text for the name box and
            ' the two alarm message boxes.
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Only a flag value of exactly 1 checks a box. A value of 0, or any other value,
            ' clears it, so a check left over from an earlier load is removed.
            If sndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd3.Checked = True Else ChckBx_LowAlrmEnb_Snd3.Checked = False
            If sndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd3.Checked = True Else ChckBx_LowWarnEnb_Snd3.Checked = False
            If sndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd3.Checked = True Else ChckBx_HighAlrmEnb_Snd3.Checked = False
            If sndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd3.Checked = True Else ChckBx_HighWarnEnb_Snd3.Checked = False

            ' tmpSht and tmpDec are shared by all four limit blocks, and each block overwrites
            ' them before use.
            Dim tmpDec As Decimal = 0
            Dim tmpSht As Short = 0
            ' A disabled limit is skipped entirely, so its track bar and numeric box keep whatever
            ' values they already held.
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                tmpSht = CnfgSnd23Prm.Snd2LowAlrmLim
                ' The stored limit is clamped into the track bar's range before assignment,
                ' because TrackBar.Value throws outside Minimum..Maximum. With a maximum of 1000,
                ' a stored 1200 becomes 1000, and with a minimum of 0, a stored -50 becomes 0.
                If tmpSht > TrckBr_LowAlrm_Snd3.Maximum Then tmpSht = TrckBr_LowAlrm_Snd3.Maximum
                If tmpSht < TrckBr_LowAlrm_Snd3.Minimum Then tmpSht = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = tmpSht
                tmpDec = tmpSht
                ' The track bar holds the raw value and the numeric box shows it divided by ten:
                ' 253 becomes 25.3, and Decimal division keeps the tenth exact. A result outside
                ' the numeric box's own range makes the setter throw, and the Catch then ends the
                ' method with the remaining limits unset.
                NumUpDwn_LowAlrm_Snd3.Value = tmpDec / 10
            End If
            ' The low warning limit uses the same clamp and scale. It loads even when the low
            ' alarm is disabled, since each block tests only its own box.
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                tmpSht = CnfgSnd23Prm.Snd2LowWarnLim
                If tmpSht > TrckBr_LowWarn_Snd3.Maximum Then tmpSht = TrckBr_LowWarn_Snd3.Maximum
                If tmpSht < TrckBr_LowWarn_Snd3.Minimum Then tmpSht = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_LowWarn_Snd3.Value = tmpDec / 10
            End If
            ' High alarm limit: a value clamped to the track bar maximum of 1000 would show as
            ' 100.0 in the numeric box.
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                tmpSht = CnfgSnd23Prm.Snd2HighAlrmLim
                If tmpSht > TrckBr_HighAlrm_Snd3.Maximum Then tmpSht = TrckBr_HighAlrm_Snd3.Maximum
                If tmpSht < TrckBr_HighAlrm_Snd3.Minimum Then tmpSht = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighAlrm_Snd3.Value = tmpDec / 10
            End If
            ' High warning limit, the last step. An exception in any earlier block means this one
            ' never runs.
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                tmpSht = CnfgSnd23Prm.Snd2HighWarnLim
                If tmpSht > TrckBr_HighWarn_Snd3.Maximum Then tmpSht = TrckBr_HighWarn_Snd3.Maximum
                If tmpSht < TrckBr_HighWarn_Snd3.Minimum Then tmpSht = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighWarn_Snd3.Value = tmpDec / 10
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Page 4 reads the Snd3 fields of CnfgSnd23Prm and writes block 3 of SndTable. The order of
    ''' steps matches page 3.
    ''' </summary>
    Private Sub SetPageSnd4Config()
        Try
            Dim sndIndx As Integer
            Dim tmpParam As UShort = CnfgSnd23Prm.Snd3TypParam
            Dim sndData As SndTypDataPars = ParseSndData(tmpParam)

            SetCmbBxIndex(CmbBx_SndTyp_Snd4, sndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, sndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, sndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, sndData.AlarmOpn)

            ' Overwrites the shared ModBusRam.SndUsr_Define rows left by the previous page, so
            ' after this loop they hold sender 3's points.
            For sndIndx = 0 To 15
                ModBusRam.SndUsr_Define(sndIndx, 0) = CnfgSnd23Prm.Snd3Table(2 * sndIndx)
                ModBusRam.SndUsr_Define(sndIndx, 1) = CnfgSnd23Prm.Snd3Table(2 * sndIndx + 1)
            Next
            For sndIndx = 0 To 15
                ' Block 3 of SndTable is filled from the scratch rows just written, so the two
                ' loops must stay in this order.
                SndTable(3, sndIndx, 0) = ModBusRam.SndUsr_Define(sndIndx, 0)
                SndTable(3, sndIndx, 1) = ModBusRam.SndUsr_Define(sndIndx, 1)
            Next

            SetMaxValSndCntrl(3)
            ' The same block index 3 is passed here. A mismatch with the loop above would compare
            ' against another sender's points.
            Dim msgSelectedSender As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 3, CmbBx_SndTyp_Snd4.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd4.SelectedItem = msgSelectedSender
            MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

            ' The enable boxes are set before the limit blocks because each block tests its own
            ' box.
            If sndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd4.Checked = True Else ChckBx_LowAlrmEnb_Snd4.Checked = False
            If sndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd4.Checked = True Else ChckBx_LowWarnEnb_Snd4.Checked = False
            If sndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd4.Checked = True Else ChckBx_HighAlrmEnb_Snd4.Checked = False
            If sndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd4.Checked = True Else ChckBx_HighWarnEnb_Snd4.Checked = False

            Dim tmpDec As Decimal = 0
            Dim tmpSht As Short = 0
            If ChckBx_LowAlrmEnb_Snd4.Checked Then
                tmpSht = CnfgSnd23Prm.Snd3LowAlrmLim
                ' The clamp order leaves the value within range whenever Minimum is not above
                ' Maximum: an over-range value drops to Maximum and is then checked against
                ' Minimum.
                If tmpSht > TrckBr_LowAlrm_Snd4.Maximum Then tmpSht = TrckBr_LowAlrm_Snd4.Maximum
                If tmpSht < TrckBr_LowAlrm_Snd4.Minimum Then tmpSht = TrckBr_LowAlrm_Snd4.Minimum
                TrckBr_LowAlrm_Snd4.Value = tmpSht
                tmpDec = tmpSht
                ' 75 raw becomes 7.5 shown. The track bar and the numeric box must both receive
                ' the same clamped value.
                NumUpDwn_LowAlrm_Snd4.Value = tmpDec / 10
            End If
            If ChckBx_LowWarnEnb_Snd4.Checked Then
                tmpSht = CnfgSnd23Prm.Snd3LowWarnLim
                If tmpSht > TrckBr_LowWarn_Snd4.Maximum Then tmpSht = TrckBr_LowWarn_Snd4.Maximum
                If tmpSht < TrckBr_LowWarn_Snd4.Minimum Then tmpSht = TrckBr_LowWarn_Snd4.Minimum
                TrckBr_LowWarn_Snd4.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_LowWarn_Snd4.Value = tmpDec / 10
            End If
            If ChckBx_HighAlrmEnb_Snd4.Checked Then
                tmpSht = CnfgSnd23Prm.Snd3HighAlrmLim
                If tmpSht > TrckBr_HighAlrm_Snd4.Maximum Then tmpSht = TrckBr_HighAlrm_Snd4.Maximum
                If tmpSht < TrckBr_HighAlrm_Snd4.Minimum Then tmpSht = TrckBr_HighAlrm_Snd4.Minimum
                TrckBr_HighAlrm_Snd4.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighAlrm_Snd4.Value = tmpDec / 10
            End If
            If ChckBx_HighWarnEnb_Snd4.Checked Then
                tmpSht = CnfgSnd23Prm.Snd3HighWarnLim
                If tmpSht > TrckBr_HighWarn_Snd4.Maximum Then tmpSht = TrckBr_HighWarn_Snd4.Maximum
                If tmpSht < TrckBr_HighWarn_Snd4.Minimum Then tmpSht = TrckBr_HighWarn_Snd4.Minimum
                TrckBr_HighWarn_Snd4.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighWarn_Snd4.Value = tmpDec / 10
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Page 5 switches to the CnfgSnd45Prm record, whose Snd4 fields feed block 4 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd5Config()

        Try
            Dim sndIndx As Integer
            Dim tmpParam As UShort = CnfgSnd45Prm.Snd4TypParam
            ' The type word comes from the second record, but it is decoded by the same
            ' ParseSndData as pages 3 and 4.
            Dim sndData As SndTypDataPars = ParseSndData(tmpParam)

            SetCmbBxIndex(CmbBx_SndTyp_Snd5, sndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd5, sndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd5, sndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd5, sndData.AlarmOpn)

            For sndIndx = 0 To 15
                ' The point pairs are read at entries 2i and 2i+1 of Snd4Table: point 15 uses
                ' entries 30 and 31, the last of the 32.
                ModBusRam.SndUsr_Define(sndIndx, 0) = CnfgSnd45Prm.Snd4Table(2 * sndIndx)
                ModBusRam.SndUsr_Define(sndIndx, 1) = CnfgSnd45Prm.Snd4Table(2 * sndIndx + 1)
            Next
            For sndIndx = 0 To 15
                SndTable(4, sndIndx, 0) = ModBusRam.SndUsr_Define(sndIndx, 0)
                SndTable(4, sndIndx, 1) = ModBusRam.SndUsr_Define(sndIndx, 1)
            Next

            ' Index 4 here, in the CompareSender call and in the SndTable loop must all name the
            ' same sender.
            SetMaxValSndCntrl(4)
            Dim msgSelectedSender As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 4, CmbBx_SndTyp_Snd5.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd5.SelectedItem = msgSelectedSender
            MskdTxtBx_SndName_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)
            MskdTxtBx_LowAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)

            ' A flag stored as 2 or higher leaves the box unchecked, just as 0 does.
            If sndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd5.Checked = True Else ChckBx_LowAlrmEnb_Snd5.Checked = False
            If sndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd5.Checked = True Else ChckBx_LowWarnEnb_Snd5.Checked = False
            If sndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd5.Checked = True Else ChckBx_HighAlrmEnb_Snd5.Checked = False
            If sndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd5.Checked = True Else ChckBx_HighWarnEnb_Snd5.Checked = False

            Dim tmpDec As Decimal = 0
            Dim tmpSht As Short = 0
            ' A disabled low alarm leaves both controls as they were before this call.
            If ChckBx_LowAlrmEnb_Snd5.Checked Then
                tmpSht = CnfgSnd45Prm.Snd4LowAlrmLim
                If tmpSht > TrckBr_LowAlrm_Snd5.Maximum Then tmpSht = TrckBr_LowAlrm_Snd5.Maximum
                If tmpSht < TrckBr_LowAlrm_Snd5.Minimum Then tmpSht = TrckBr_LowAlrm_Snd5.Minimum
                TrckBr_LowAlrm_Snd5.Value = tmpSht
                tmpDec = tmpSht
                ' The numeric box shows one decimal place of the raw limit: 1000 raw is shown as
                ' 100.0.
                NumUpDwn_LowAlrm_Snd5.Value = tmpDec / 10
            End If
            If ChckBx_LowWarnEnb_Snd5.Checked Then
                tmpSht = CnfgSnd45Prm.Snd4LowWarnLim
                If tmpSht > TrckBr_LowWarn_Snd5.Maximum Then tmpSht = TrckBr_LowWarn_Snd5.Maximum
                If tmpSht < TrckBr_LowWarn_Snd5.Minimum Then tmpSht = TrckBr_LowWarn_Snd5.Minimum
                TrckBr_LowWarn_Snd5.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_LowWarn_Snd5.Value = tmpDec / 10
            End If
            If ChckBx_HighAlrmEnb_Snd5.Checked Then
                tmpSht = CnfgSnd45Prm.Snd4HighAlrmLim
                If tmpSht > TrckBr_HighAlrm_Snd5.Maximum Then tmpSht = TrckBr_HighAlrm_Snd5.Maximum
                If tmpSht < TrckBr_HighAlrm_Snd5.Minimum Then tmpSht = TrckBr_HighAlrm_Snd5.Minimum
                TrckBr_HighAlrm_Snd5.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighAlrm_Snd5.Value = tmpDec / 10
            End If
            ' High warning for sender 4. This block is independent of the high alarm block above
            ' it.
            If ChckBx_HighWarnEnb_Snd5.Checked Then
                tmpSht = CnfgSnd45Prm.Snd4HighWarnLim
                If tmpSht > TrckBr_HighWarn_Snd5.Maximum Then tmpSht = TrckBr_HighWarn_Snd5.Maximum
                If tmpSht < TrckBr_HighWarn_Snd5.Minimum Then tmpSht = TrckBr_HighWarn_Snd5.Minimum
                TrckBr_HighWarn_Snd5.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighWarn_Snd5.Value = tmpDec / 10
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Page 6 reads the Snd5 fields of CnfgSnd45Prm and writes block 5 of SndTable, the last of the
    ''' blocks these methods fill.
    ''' </summary>
    Private Sub SetPageSnd6Config()
        Try
            Dim sndIndx As Integer
            Dim tmpParam As UShort = CnfgSnd45Prm.Snd5TypParam
            Dim sndData As SndTypDataPars = ParseSndData(tmpParam)

            SetCmbBxIndex(CmbBx_SndTyp_Snd6, sndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd6, sndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd6, sndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd6, sndData.AlarmOpn)

            For sndIndx = 0 To 15
                ' This run leaves ModBusRam.SndUsr_Define holding sender 5's points when pages are
                ' loaded in order from 3 to 6.
                ModBusRam.SndUsr_Define(sndIndx, 0) = CnfgSnd45Prm.Snd5Table(2 * sndIndx)
                ModBusRam.SndUsr_Define(sndIndx, 1) = CnfgSnd45Prm.Snd5Table(2 * sndIndx + 1)
            Next
            For sndIndx = 0 To 15
                SndTable(5, sndIndx, 0) = ModBusRam.SndUsr_Define(sndIndx, 0)
                SndTable(5, sndIndx, 1) = ModBusRam.SndUsr_Define(sndIndx, 1)
            Next

            ' This call precedes CompareSender and the limit clamps, as on the other pages.
            SetMaxValSndCntrl(5)
            ' The type index passed here comes from the type combo set a few steps earlier on this
            ' page.
            Dim msgSelectedSender As String = CompareSender(listOfSenderValuesDict, 16, SndTable, 5, CmbBx_SndTyp_Snd6.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd6.SelectedItem = msgSelectedSender
            MskdTxtBx_SndName_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
            MskdTxtBx_LowAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)

            ' The four flags map one-to-one onto the four enable boxes below.
            If sndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd6.Checked = True Else ChckBx_LowAlrmEnb_Snd6.Checked = False
            If sndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd6.Checked = True Else ChckBx_LowWarnEnb_Snd6.Checked = False
            If sndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd6.Checked = True Else ChckBx_HighAlrmEnb_Snd6.Checked = False
            If sndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd6.Checked = True Else ChckBx_HighWarnEnb_Snd6.Checked = False

            Dim tmpDec As Decimal = 0
            Dim tmpSht As Short = 0
            If ChckBx_LowAlrmEnb_Snd6.Checked Then
                ' The low alarm limit is clamped to the track bar range, then shown divided by ten
                ' in the numeric box.
                tmpSht = CnfgSnd45Prm.Snd5LowAlrmLim
                If tmpSht > TrckBr_LowAlrm_Snd6.Maximum Then tmpSht = TrckBr_LowAlrm_Snd6.Maximum
                If tmpSht < TrckBr_LowAlrm_Snd6.Minimum Then tmpSht = TrckBr_LowAlrm_Snd6.Minimum
                TrckBr_LowAlrm_Snd6.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_LowAlrm_Snd6.Value = tmpDec / 10
            End If
            If ChckBx_LowWarnEnb_Snd6.Checked Then
                ' Low warning limit for sender 5: a raw 120 is shown as 12.0.
                tmpSht = CnfgSnd45Prm.Snd5LowWarnLim
                If tmpSht > TrckBr_LowWarn_Snd6.Maximum Then tmpSht = TrckBr_LowWarn_Snd6.Maximum
                If tmpSht < TrckBr_LowWarn_Snd6.Minimum Then tmpSht = TrckBr_LowWarn_Snd6.Minimum
                TrckBr_LowWarn_Snd6.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_LowWarn_Snd6.Value = tmpDec / 10
            End If
            If ChckBx_HighAlrmEnb_Snd6.Checked Then
                ' High alarm limit: the same clamp applies, so an over-range stored value is shown
                ' at the track bar's maximum.
                tmpSht = CnfgSnd45Prm.Snd5HighAlrmLim
                If tmpSht > TrckBr_HighAlrm_Snd6.Maximum Then tmpSht = TrckBr_HighAlrm_Snd6.Maximum
                If tmpSht < TrckBr_HighAlrm_Snd6.Minimum Then tmpSht = TrckBr_HighAlrm_Snd6.Minimum
                TrckBr_HighAlrm_Snd6.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighAlrm_Snd6.Value = tmpDec / 10
            End If
            If ChckBx_HighWarnEnb_Snd6.Checked Then
                ' Final block. If any earlier step throws, this limit is left unchanged, because
                ' the Catch only ends the method.
                tmpSht = CnfgSnd45Prm.Snd5HighWarnLim
                If tmpSht > TrckBr_HighWarn_Snd6.Maximum Then tmpSht = TrckBr_HighWarn_Snd6.Maximum
                If tmpSht < TrckBr_HighWarn_Snd6.Minimum Then tmpSht = TrckBr_HighWarn_Snd6.Minimum
                TrckBr_HighWarn_Snd6.Value = tmpSht
                tmpDec = tmpSht
                NumUpDwn_HighWarn_Snd6.Value = tmpDec / 10
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
End Namespace
