' Fills a sender settings page for sender pages 5 to 8 from the configuration structures already
' held in memory. Each page method unpacks a 16-bit type word with ParseSndData and selects the
' combo boxes through SetCmbBxIndex. It copies the 16-pair sender table into
' ModBusRAM.SndUsr_Define and then into slot 0 of SndTable, and CompareSender names the matching
' input type from that slot. Because that buffer and that slot are shared, each page call
' overwrites what the previous one left there. The alarm flags from the type word decide which
' limit controls are loaded, so the check boxes must be set before the limit blocks run.
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits Form

    ''' <summary>
    ''' Page 5 takes every value from the Snd4 fields of CnfgSnd45Prm, so the page number is one
    ''' above the field index.
    ''' </summary>
    Private Sub SetPageSnd5Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        ' LcBtePrm holds the packed type word, and typeParam holds its fields after ParseSndData
        ' has unpacked it.
        Dim LcBtePrm As UInt16 = 0, LcL As Integer = 0 : Dim typeParam As SndTypDataPars : Dim cmprSender As String = ""
        Try
            Dim LcTmp As Decimal = 0 : Dim LcSht As Int16 = 0
            ' Sender type and sender parameters ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            LcBtePrm = Me.CnfgSnd45Prm.Snd4TypParam : typeParam = ParseSndData(LcBtePrm)
            ' SetCmbBxIndex clamps each decoded field to the combo's item range, so a field code
            ' with no matching list entry selects the nearest end of the list instead of failing.
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, typeParam.SndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, typeParam.AlarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, typeParam.AlarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, typeParam.AlarmOpn)
            ' The stored table is flat, holding 32 values as 16 pairs. Entry 2*n goes to column 0
            ' and entry 2*n+1 goes to column 1 of row n, so stored entries 6 and 7 become row 3.
            For LcL = 0 To 15 Step 1
                ModBusRAM.SndUsr_Define(LcL, 0) = CnfgSnd45Prm.Snd4Table(2 * LcL) : ModBusRAM.SndUsr_Define(LcL, 1) = CnfgSnd45Prm.Snd4Table(2 * LcL + 1)
            Next
            ' The pairs are copied on into slot 0 of SndTable, which is the slot that
            ' SetMaxValSndCntrl and CompareSender are given below. Every page uses slot 0, so only
            ' the last page filled stays there.
            For index = 0 To 15
                SndTable(0, index, 0) = ModBusRAM.SndUsr_Define(index, 0)
                SndTable(0, index, 1) = ModBusRAM.SndUsr_Define(index, 1)
            Next
            SetMaxValSndCntrl(0, cntrl)
            ' This must run after the sender type combo is set, because its selected index is
            ' passed in to choose among the table matches. "---" comes back when no list entry
            ' matches.
            cmprSender = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = cmprSender
            ' ChrToStr turns the stored character arrays for the name and the two alarm texts into
            ' the strings shown in the masked boxes.
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)
            ' Only a flag value of exactly 1 ticks a box. ParseSndData masks each flag to one bit,
            ' so 0 and 1 are the only values it can produce.
            If (typeParam.LoAlrm = 1) Then cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            If (typeParam.LoWarn = 1) Then cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Else cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            If (typeParam.HiAlrm = 1) Then cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            If (typeParam.HiWarn = 1) Then cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Else cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            ' A limit is loaded only for a ticked box. For an unticked box, its track bar and
            ' numeric box keep whatever an earlier page or edit left in them.
            LcTmp = 0 : LcSht = 0
            If (cntrl.ChckBx_LowAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd4LowAlrmLim
                ' The stored limit is clamped to the track bar's range before it is assigned,
                ' because a WinForms TrackBar throws on a value outside Minimum..Maximum. With a
                ' range of 0..1000, a stored 1234 becomes 1000.
                If (LcSht > cntrl.TrckBr_LowAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Minimum
                cntrl.TrckBr_LowAlrm_Snd.Value = LcSht
                ' The numeric box shows the limit in tenths, so a track bar value of 1000 is shown
                ' as 100.0. If that quotient lies outside the numeric box's own range, WinForms
                ' throws, and the Catch below ends the fill at this step.
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowAlrm_Snd.Value = LcTmp / 10
            End If
            ' This block and the two after it repeat the low-alarm steps for the low warning, high
            ' alarm and high warning limits, each clamped to its own track bar.
            If (cntrl.ChckBx_LowWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd4LowWarnLim
                If (LcSht > cntrl.TrckBr_LowWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Minimum
                cntrl.TrckBr_LowWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowWarn_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd4HighAlrmLim
                If (LcSht > cntrl.TrckBr_HighAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Minimum
                cntrl.TrckBr_HighAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd4HighWarnLim
                If (LcSht > cntrl.TrckBr_HighWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Minimum
                cntrl.TrckBr_HighWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighWarn_Snd.Value = LcTmp / 10
            End If
        Catch ex As Exception
            ' This message is shown to the user. Any exception stops filling at the failing step, and
            ' the page keeps whatever was set up to then.
            MsgBox("SetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Page 6 repeats the page 5 steps, reading the Snd5 fields of CnfgSnd45Prm instead.
    ''' </summary>
    Private Sub SetPageSnd6Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        Dim LcBtePrm As UInt16 = 0, LcL As Integer = 0 : Dim typeParam As SndTypDataPars : Dim cmprSender As String = ""
        Try
            Dim LcTmp As Decimal = 0 : Dim LcSht As Int16 = 0
            ' Sender type and sender parameters ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            LcBtePrm = Me.CnfgSnd45Prm.Snd5TypParam : typeParam = ParseSndData(LcBtePrm)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, typeParam.SndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, typeParam.AlarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, typeParam.AlarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, typeParam.AlarmOpn)
            ' The flat Snd5Table is split into the 16 pairs in the same 2*n and 2*n+1 way as on
            ' page 5.
            For LcL = 0 To 15 Step 1
                ModBusRAM.SndUsr_Define(LcL, 0) = CnfgSnd45Prm.Snd5Table(2 * LcL) : ModBusRAM.SndUsr_Define(LcL, 1) = CnfgSnd45Prm.Snd5Table(2 * LcL + 1)
            Next
            For index = 0 To 15
                SndTable(0, index, 0) = ModBusRAM.SndUsr_Define(index, 0)
                SndTable(0, index, 1) = ModBusRAM.SndUsr_Define(index, 1)
            Next
            SetMaxValSndCntrl(0, cntrl)
            ' The match is found against slot 0, which has just been overwritten with this page's
            ' table.
            cmprSender = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = cmprSender
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)
            If (typeParam.LoAlrm = 1) Then cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            If (typeParam.LoWarn = 1) Then cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Else cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            If (typeParam.HiAlrm = 1) Then cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            If (typeParam.HiWarn = 1) Then cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Else cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            LcTmp = 0 : LcSht = 0
            ' The limits here also come from the Snd5 fields, clamped to the track bar and shown
            ' in tenths.
            If (cntrl.ChckBx_LowAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd5LowAlrmLim
                If (LcSht > cntrl.TrckBr_LowAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Minimum
                cntrl.TrckBr_LowAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_LowWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd5LowWarnLim
                If (LcSht > cntrl.TrckBr_LowWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Minimum
                cntrl.TrckBr_LowWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowWarn_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd5HighAlrmLim
                If (LcSht > cntrl.TrckBr_HighAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Minimum
                cntrl.TrckBr_HighAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd45Prm.Snd5HighWarnLim
                If (LcSht > cntrl.TrckBr_HighWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Minimum
                cntrl.TrckBr_HighWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighWarn_Snd.Value = LcTmp / 10
            End If
        Catch ex As Exception
            MsgBox("SetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Page 7 switches to the CnfgSnd67Prm structure and reads its Snd6 fields. The steps are the
    ''' same as on the other pages.
    ''' </summary>
    Private Sub SetPageSnd7Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        Dim LcBtePrm As UInt16 = 0, LcL As Integer = 0 : Dim typeParam As SndTypDataPars : Dim cmprSender As String = ""
        Try
            Dim LcTmp As Decimal = 0 : Dim LcSht As Int16 = 0
            LcBtePrm = Me.CnfgSnd67Prm.Snd6TypParam : typeParam = ParseSndData(LcBtePrm)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, typeParam.SndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, typeParam.AlarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, typeParam.AlarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, typeParam.AlarmOpn)
            ' The Snd6Table pairs replace whatever the previous page left in
            ' ModBusRAM.SndUsr_Define.
            For LcL = 0 To 15 Step 1
                ModBusRAM.SndUsr_Define(LcL, 0) = CnfgSnd67Prm.Snd6Table(2 * LcL) : ModBusRAM.SndUsr_Define(LcL, 1) = CnfgSnd67Prm.Snd6Table(2 * LcL + 1)
            Next
            For index = 0 To 15
                SndTable(0, index, 0) = ModBusRAM.SndUsr_Define(index, 0)
                SndTable(0, index, 1) = ModBusRAM.SndUsr_Define(index, 1)
            Next
            SetMaxValSndCntrl(0, cntrl)
            cmprSender = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = cmprSender
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)
            If (typeParam.LoAlrm = 1) Then cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            If (typeParam.LoWarn = 1) Then cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Else cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            If (typeParam.HiAlrm = 1) Then cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            If (typeParam.HiWarn = 1) Then cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Else cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            LcTmp = 0 : LcSht = 0
            ' The Snd6 limits load only for the boxes ticked from the flag bits just above.
            If (cntrl.ChckBx_LowAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd6LowAlrmLim
                If (LcSht > cntrl.TrckBr_LowAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Minimum
                cntrl.TrckBr_LowAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_LowWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd6LowWarnLim
                If (LcSht > cntrl.TrckBr_LowWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Minimum
                cntrl.TrckBr_LowWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowWarn_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd6HighAlrmLim
                If (LcSht > cntrl.TrckBr_HighAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Minimum
                cntrl.TrckBr_HighAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd6HighWarnLim
                If (LcSht > cntrl.TrckBr_HighWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Minimum
                cntrl.TrckBr_HighWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighWarn_Snd.Value = LcTmp / 10
            End If
        Catch ex As Exception
            MsgBox("SetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Page 8 reads the Snd7 fields of CnfgSnd67Prm and otherwise follows the same steps as page 7.
    ''' </summary>
    Private Sub SetPageSnd8Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)
        Dim LcBtePrm As UInt16 = 0, LcL As Integer = 0 : Dim typeParam As SndTypDataPars : Dim cmprSender As String = ""
        Try
            Dim LcTmp As Decimal = 0 : Dim LcSht As Int16 = 0
            LcBtePrm = Me.CnfgSnd67Prm.Snd7TypParam : typeParam = ParseSndData(LcBtePrm)
            SetCmbBxIndex(cntrl.CmbBx_SndTyp_Snd, typeParam.SndTyp)
            SetCmbBxIndex(cntrl.CmbBx_AlrmTyp_Snd, typeParam.AlarmLvl)
            SetCmbBxIndex(cntrl.CmbBx_AlrmHndl_Snd, typeParam.AlarmHnd)
            SetCmbBxIndex(cntrl.CmbBx_OpnAlrm_Snd, typeParam.AlarmOpn)
            ' The Snd7Table pairs fill the shared buffer and then slot 0 of SndTable, as on the
            ' other pages.
            For LcL = 0 To 15 Step 1
                ModBusRAM.SndUsr_Define(LcL, 0) = CnfgSnd67Prm.Snd7Table(2 * LcL) : ModBusRAM.SndUsr_Define(LcL, 1) = CnfgSnd67Prm.Snd7Table(2 * LcL + 1)
            Next
            For index = 0 To 15
                SndTable(0, index, 0) = ModBusRAM.SndUsr_Define(index, 0)
                SndTable(0, index, 1) = ModBusRAM.SndUsr_Define(index, 1)
            Next
            SetMaxValSndCntrl(0, cntrl)
            cmprSender = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, cntrl.CmbBx_SndTyp_Snd.SelectedIndex, allSenderTypeDict, allSenderDict)
            cntrl.CmbBx_InpTyp_Snd.SelectedItem = cmprSender
            cntrl.MskdTxtBx_SndName_Snd.Text = ChrToStr(CnfgSnd67Prm.Snd7NameStr)
            cntrl.MskdTxtBx_LowAlrm_Snd.Text = ChrToStr(CnfgSnd67Prm.Snd7LowAlrmStr)
            cntrl.MskdTxtBx_HighAlrm_Snd.Text = ChrToStr(CnfgSnd67Prm.Snd7HighAlrmStr)
            If (typeParam.LoAlrm = 1) Then cntrl.ChckBx_LowAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_LowAlrmEnb_Snd.Checked = False
            If (typeParam.LoWarn = 1) Then cntrl.ChckBx_LowWarnEnb_Snd.Checked = True Else cntrl.ChckBx_LowWarnEnb_Snd.Checked = False
            If (typeParam.HiAlrm = 1) Then cntrl.ChckBx_HighAlrmEnb_Snd.Checked = True Else cntrl.ChckBx_HighAlrmEnb_Snd.Checked = False
            If (typeParam.HiWarn = 1) Then cntrl.ChckBx_HighWarnEnb_Snd.Checked = True Else cntrl.ChckBx_HighWarnEnb_Snd.Checked = False
            LcTmp = 0 : LcSht = 0
            ' The Snd7 limits are clamped and scaled just as on pages 5 to 7.
            If (cntrl.ChckBx_LowAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd7LowAlrmLim
                If (LcSht > cntrl.TrckBr_LowAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowAlrm_Snd.Minimum
                cntrl.TrckBr_LowAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_LowWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd7LowWarnLim
                If (LcSht > cntrl.TrckBr_LowWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_LowWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_LowWarn_Snd.Minimum
                cntrl.TrckBr_LowWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_LowWarn_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighAlrmEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd7HighAlrmLim
                If (LcSht > cntrl.TrckBr_HighAlrm_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighAlrm_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighAlrm_Snd.Minimum
                cntrl.TrckBr_HighAlrm_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighAlrm_Snd.Value = LcTmp / 10
            End If
            If (cntrl.ChckBx_HighWarnEnb_Snd.Checked) Then
                LcSht = CnfgSnd67Prm.Snd7HighWarnLim
                If (LcSht > cntrl.TrckBr_HighWarn_Snd.Maximum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Maximum
                If (LcSht < cntrl.TrckBr_HighWarn_Snd.Minimum) Then LcSht = cntrl.TrckBr_HighWarn_Snd.Minimum
                cntrl.TrckBr_HighWarn_Snd.Value = LcSht
                LcTmp = CDec(LcSht) : cntrl.NumUpDwn_HighWarn_Snd.Value = LcTmp / 10
            End If
        Catch ex As Exception
            MsgBox("SetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Selects an index inside the combo's item range, so out-of-range codes read from the device
    ''' still select a visible entry.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, Ix As Integer)
        Try
            ' With 3 items, Ix = 7 selects index 2 and Ix = -4 selects index 0. An empty combo
            ' with Ix >= 0 gets index -1, which clears the selection. An empty combo with a
            ' negative Ix gets index 0, which throws.
            If (Ix > CmbBx.Items.Count - 1) Then CmbBx.SelectedIndex = (CmbBx.Items.Count - 1) _
            Else If (Ix < 0) Then CmbBx.SelectedIndex = 0 Else CmbBx.SelectedIndex = Ix
        Catch ex As Exception
            ' The condition is always False, so a failure here is dropped silently and the combo
            ' keeps its previous selection.
            If (False) Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Splits a packed 16-bit sender type word into its fields, from the lowest bit up: bits 0-3
    ''' type, bits 4-6 unused, bit 7 alarm level, bits 8-9 alarm handling, bits 10-11 open alarm,
    ''' then one bit each for low alarm, low warning, high alarm and high warning.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars
        Try
            ' Each field is taken with a mask and then shifted off, so the order of the statements
            ' below defines the bit layout. Reordering them would read the wrong bits.
            Dim bytNumVal As UInt16 = Val : Dim bytParam As SndTypDataPars
            ' For example, &H1083 gives type 3, unused 0 and alarm level 1. After eight bits have
            ' been shifted off, &H10 remains, giving alarm handling 0, open alarm 0 and low alarm
            ' 1.
            bytParam.SndTyp = (bytNumVal And &HF) : bytNumVal >>= 4
            bytParam.UnUsed = (bytNumVal And &H7) : bytNumVal >>= 3
            bytParam.AlarmLvl = (bytNumVal And &H1) : bytNumVal >>= 1
            bytParam.AlarmHnd = (bytNumVal And &H3) : bytNumVal >>= 2
            bytParam.AlarmOpn = (bytNumVal And &H3) : bytNumVal >>= 2
            bytParam.LoAlrm = (bytNumVal And &H1) : bytNumVal >>= 1
            bytParam.LoWarn = (bytNumVal And &H1) : bytNumVal >>= 1
            bytParam.HiAlrm = (bytNumVal And &H1) : bytNumVal >>= 1
            ' Fifteen bits have been shifted off by here, so only bit 15 remains and the mask
            ' leaves it as 0 or 1.
            bytParam.HiWarn = (bytNumVal And &H1)
            Return bytParam
        Catch ex As Exception
            If (False) Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' If the unpacking fails, an all-zero set of fields is returned. The page then selects
            ' item 0 in each combo and leaves every alarm box unticked.
            Dim bytParam As SndTypDataPars
            bytParam.SndTyp = 0 : bytParam.UnUsed = 0 : bytParam.AlarmLvl = 0 : bytParam.AlarmHnd = 0 : bytParam.AlarmOpn = 0
            bytParam.LoAlrm = 0 : bytParam.LoWarn = 0 : bytParam.HiAlrm = 0 : bytParam.HiWarn = 0
            Return bytParam
        End Try
    End Function

    ''' <summary>
    ''' Returns the display text of the list entry whose sender pairs equal row idxOfSender of
    ''' sndOfTbl and whose type code equals the code for the selected sender type. The result is
    ''' "---" when nothing matches.
    ''' </summary>
    Private Function CompareSender(ByVal listXMLSender As List(Of Dictionary(Of Integer, Integer)), ByVal numOfSender As Integer, ByVal sndOfTbl(,,) As Int16, ByVal idxOfSender As Integer,
                                   ByVal slctCmbBxSndTypIdx As Integer, ByVal dictXMLSenderType As Dictionary(Of Integer, Integer), ByVal dictXMLSenderText As Dictionary(Of Integer, String)) As String
        Dim cmprResult As String = "---"
        Try
            ' The list position doubles as the key into dictXMLSenderType and dictXMLSenderText,
            ' so both dictionaries must be keyed by list position.
            For senderType As Integer = 0 To listXMLSender.Count - 1
                ' Only entries holding exactly numOfSender pairs are compared, so an entry of
                ' another length can never match.
                If listXMLSender(senderType).Count = numOfSender Then
                    Dim senderParam As Integer = 0
                    ' Pairs are compared in the dictionary's enumeration order against table rows
                    ' 0, 1, 2 and so on. The order of entries must therefore match the row order.
                    For Each item As KeyValuePair(Of Integer, Integer) In listXMLSender(senderType)
                        ' A pair matches only when both its key and its value equal the row's two
                        ' columns, and the first mismatch abandons this entry.
                        If item.Key <> sndOfTbl(idxOfSender, senderParam, 0) Or item.Value <> sndOfTbl(idxOfSender, senderParam, 1) Then Exit For
                        senderParam += 1
                        ' senderParam reaches numOfSender only after every pair has matched, so
                        ' the type check runs once per fully matching entry.
                        If senderParam = numOfSender Then
                            ' FindSelectAnalogInputType turns the selected combo index into a type
                            ' code, which is then compared with this entry's code from
                            ' dictXMLSenderType.
                            Dim num As Integer = FindSelectAnalogInputType(slctCmbBxSndTypIdx)
                            If num = dictXMLSenderType(senderType) Then
                                cmprResult = dictXMLSenderText(senderType)
                                ' This leaves only the inner loop. The outer loop keeps scanning,
                                ' so when several entries match, the text of the last one is
                                ' returned.
                                Exit For
                            End If
                        End If
                    Next

                End If
            Next
        Catch ex As Exception
            ' The condition is always False, so no message is shown. A missing dictionary key or a
            ' table row out of range simply yields "---".
            If (False) Then MessageBox.Show(ex.Message & vbCrLf & "CompareSender()-->", MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmprResult = "---"
        End Try
        Return cmprResult
    End Function
End Class
End Namespace
