Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    ' Array with information of sender[1-4]

    ' Data structure with different parameters of sender 0

    ' Data structure with different parameters of sender 2-3

    '''*************************************************************************************
    '''*************************************************************************************
    Private Sub SetPageSnd1Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Loads the first sensor page, sender index 0, from the Snd0 fields of CnfgSnd01Prm. The
        ' order is: combos, table copy, ranges, input type, texts, enable boxes, then the limits.
        Try
            'A dummyvalue for undefined sensortype
            Dim setVal As Decimal

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim extractedData As ushort = CnfgSnd01Prm.Snd0TypParam
            ' The sensor type, alarm level, alarm handling, open alarm and the four enable flags
            ' used below all come from this one packed word.
            Dim parsedData = ParseSndData(extractedData)
            ' This combo must be set before CompareSender reads its SelectedIndex further down.
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, parsedData.sndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, parsedData.alarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, parsedData.alarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, parsedData.alarmOpn)

            ' Save sender table to modbus array
            Dim i As Integer = 0
            ' ModBusRam.SndUsr_Define is one shared 16 x 2 buffer, and every sender page
            ' overwrites it. The flat stored table holds 16 pairs, so entry 2*i goes to column 0
            ' and entry 2*i+1 to column 1. For example, row 3 takes entries 6 and 7.
            For i = 0 To 15 Step 1
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd0Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd0Table(2 * i + 1)
            Next i

            ' Keep a copy for this sender in SndTable under first index 0, because the next sender
            ' page overwrites the shared buffer. This copy must be complete before CompareSender
            ' below reads SndTable with the same index.
            For i = 0 To 15 Step 1
                SndTable(0, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(0, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            '--------------------------------------------
            SetMaxValSndCntrl(0, cntrl)

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim Sender_Name As String
            ' The index 0 here must match the first index used for SndTable above, or another
            ' sender's table is compared. The SelectedIndex read here is the sensor type set from
            ' the packed word at the top, so that combo must be filled first.
            Sender_Name = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

            ' Must set after setmaxvalsensor
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = Sender_Name
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Checkboxes
            If (parsedData.loAlrm = 1) Then
                ' A flag counts as set only when it equals 1. Any other value, not just 0, clears
                ' the box.
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.loWarn = 1) Then
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If
            If (parsedData.hiAlrm = 1) Then
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.hiWarn = 1) Then
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' The checkboxes must be set before this point, because each limit block below runs
            ' only when its box is checked. When a box is cleared, its track bar and NumericUpDown
            ' are not reset and keep whatever value they held before.
            setVal = 0
            Dim setValInt As Short = 0

            ' TrackBar.Value throws ArgumentOutOfRangeException outside Minimum to Maximum, so the
            ' stored limit is clamped before it is assigned. For example, a limit of 1234 with
            ' Maximum 1000 becomes 1000, and -5 with Minimum 0 becomes 0.
            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd01Prm.Snd0LowAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                ' The limit is kept in tenths, and Decimal division keeps the fraction, so 253
                ' shows as 25.3. The NumericUpDown range must cover the track bar range divided by
                ' 10. Otherwise this assignment throws and the remaining limits are skipped.
                cntrl.NumUpDwn_LowAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd01Prm.Snd0LowWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowWarn_Snd.Value = setVal / 10
            End If
            ' The high limits follow the same clamp and tenths rule as the low ones. A high limit
            ' clamped to Maximum is shown as Maximum divided by 10, not the stored value.
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd01Prm.Snd0HighAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd01Prm.Snd0HighWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighWarn_Snd.Value = setVal / 10
            End If
        Catch ex As Exception
            ' Any exception ends the page load with its message, and every control after the
            ' failing step keeps its previous content.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '''*************************************************************************************
    '''*************************************************************************************
    Private Sub SetPageSnd2Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Same steps as SetPageSnd1Config, for sender index 1, reading the Snd1 fields of
        ' CnfgSnd01Prm.
        Try
            'A dummy value for undefined sensor type
            Dim setVal As Decimal

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim extractedData As ushort = CnfgSnd01Prm.Snd1TypParam
            Dim parsedData = ParseSndData(extractedData)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, parsedData.sndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, parsedData.alarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, parsedData.alarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, parsedData.alarmOpn)

            ' Save sender table to modbus array
            Dim i As Integer = 0
            ' This overwrites the shared buffer filled by the other sender pages, using the same
            ' 2*i and 2*i+1 pairing.
            For i = 0 To 15 Step 1
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd1Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd1Table(2 * i + 1)
            Next i

            ' The first index 1 must agree with the index passed to SetMaxValSndCntrl and
            ' CompareSender below.
            For i = 0 To 15 Step 1
                SndTable(1, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(1, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            SetMaxValSndCntrl(1, cntrl)

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim Sender_Name As String
            ' Compares against SndTable row set 1 filled above, using the sensor type index set at
            ' the top of this method.
            Sender_Name = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 1, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

            ' Must set after setmaxvalsensor
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = Sender_Name
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' Checkboxes
            If (parsedData.loAlrm = 1) Then
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.loWarn = 1) Then
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If
            If (parsedData.hiAlrm = 1) Then
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.hiWarn = 1) Then
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' Each limit block below runs only when its box was just checked, and it clamps to the
            ' track bar range before showing the value in tenths.
            setVal = 0
            Dim setValInt As Short = 0

            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd01Prm.Snd1LowAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd01Prm.Snd1LowWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowWarn_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd01Prm.Snd1HighAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd01Prm.Snd1HighWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighWarn_Snd.Value = setVal / 10
            End If
        Catch ex As Exception
            ' An exception shows its message, and the remaining controls keep their previous
            ' content.
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '''*************************************************************************************
    '''*************************************************************************************
    Private Sub SetPageSnd3Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Same steps as SetPageSnd1Config, for sender index 2, reading the Snd2 fields of
        ' CnfgSnd23Prm.
        Try
            'A dummyvalue for undefined sensortype
            Dim setVal As Decimal

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim extractedData As ushort = CnfgSnd23Prm.Snd2TypParam
            Dim parsedData = ParseSndData(extractedData)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, parsedData.sndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, parsedData.alarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, parsedData.alarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, parsedData.alarmOpn)

            ' Save sender table to modbus array
            Dim i As Integer = 0
            ' This overwrites the shared buffer filled by the other sender pages, using the same
            ' 2*i and 2*i+1 pairing.
            For i = 0 To 15 Step 1
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd2Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd2Table(2 * i + 1)
            Next i

            ' The first index 2 must agree with the index passed to SetMaxValSndCntrl and
            ' CompareSender below.
            For i = 0 To 15 Step 1
                SndTable(2, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(2, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            SetMaxValSndCntrl(2, cntrl)

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim Sender_Name As String
            ' Compares against SndTable row set 2 filled above, using the sensor type index set at
            ' the top of this method.
            Sender_Name = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 2, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

            ' Must set after setmaxvalsensor
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = Sender_Name
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Checkboxes
            If (parsedData.loAlrm = 1) Then
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.loWarn = 1) Then
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If
            If (parsedData.hiAlrm = 1) Then
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.hiWarn = 1) Then
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' Each limit block below runs only when its box was just checked, and it clamps to the
            ' track bar range before showing the value in tenths.
            setVal = 0
            Dim setValInt As Short = 0

            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd23Prm.Snd2LowAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd23Prm.Snd2LowWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowWarn_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd23Prm.Snd2HighAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd23Prm.Snd2HighWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighWarn_Snd.Value = setVal / 10
            End If
        Catch ex As Exception
            ' An exception shows its message, and the remaining controls keep their previous
            ' content.
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    '''*************************************************************************************
    '''*************************************************************************************
    Private Sub SetPageSnd4Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' Same steps as SetPageSnd1Config, for sender index 3, reading the Snd3 fields of
        ' CnfgSnd23Prm.
        Try
            'A dummyvalue for undefined sensortype
            Dim setVal As Decimal

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim extractedData As ushort = CnfgSnd23Prm.Snd3TypParam
            Dim parsedData = ParseSndData(extractedData)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, parsedData.sndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, parsedData.alarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, parsedData.alarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, parsedData.alarmOpn)

            ' Save sender table to modbus array
            Dim i As Integer = 0
            ' This overwrites the shared buffer filled by the other sender pages, using the same
            ' 2*i and 2*i+1 pairing.
            For i = 0 To 15 Step 1
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd3Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd3Table(2 * i + 1)
            Next i

            ' The first index 3 must agree with the index passed to SetMaxValSndCntrl and
            ' CompareSender below.
            For i = 0 To 15 Step 1
                SndTable(3, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(3, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            SetMaxValSndCntrl(3, cntrl)

            ' ************************************************************************
            ' New ver
            ' ************************************************************************
            Dim Sender_Name As String
            ' Compares against SndTable row set 3 filled above, using the sensor type index set at
            ' the top of this method.
            Sender_Name = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 3, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

            ' Must set after setmaxvalsensor
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = Sender_Name
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

            ' Checkboxes
            If (parsedData.loAlrm = 1) Then
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.loWarn = 1) Then
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            End If
            If (parsedData.hiAlrm = 1) Then
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            End If
            If (parsedData.hiWarn = 1) Then
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = True
            Else
                cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            End If

            ' Each limit block below runs only when its box was just checked, and it clamps to the
            ' track bar range before showing the value in tenths.
            setVal = 0
            Dim setValInt As Short = 0

            If cntrl.ChckBx_LowAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd23Prm.Snd3LowAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_LowAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_LowWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDown
                setValInt = CnfgSnd23Prm.Snd3LowWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_LowWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_LowWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_LowWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_LowWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_LowWarn_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighAlrmEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd23Prm.Snd3HighAlrmLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighAlrm_Snd.Maximum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighAlrm_Snd.Minimum Then setValInt = cntrl.TrckBr_HighAlrm_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighAlrm_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighAlrm_Snd.Value = setVal / 10
            End If
            If cntrl.ChckBx_HighWarnEnb_Snd.Checked Then
                ' Set value=Limit, but if the Limit<Minimum then internal value=Minimum
                ' That we don't have conflicts between trckBar and NumUpDwn
                setValInt = CnfgSnd23Prm.Snd3HighWarnLim
                ' Make sure that the value fits in range not override Maximum value
                If setValInt > cntrl.TrckBr_HighWarn_Snd.Maximum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Maximum
                ' Make sure that the value fits in range and not underride Minimum
                If setValInt < cntrl.TrckBr_HighWarn_Snd.Minimum Then setValInt = cntrl.TrckBr_HighWarn_Snd.Minimum
                ' Set the value on the trckBar
                cntrl.TrckBr_HighWarn_Snd.Value = setValInt
                ' Set NumUpDwn on trckBr
                setVal = setValInt
                cntrl.NumUpDwn_HighWarn_Snd.Value = setVal / 10
            End If
        Catch ex As Exception
            ' An exception shows its message, and the remaining controls keep their previous
            ' content.
            MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
