' Loads the stored configuration of senders 3 through 6 into their settings pages on the main
' form. Each method decodes one sender's packed type word with ParseSndData, which drives the
' combo boxes and alarm-enable check boxes. It copies the sender's 32-word table through
' ModBusRam.SndUsr_Define into its slot of SndTable, then fills the names and threshold controls.
' Sender N reads stored fields numbered N-1 and writes SndTable slot N-1, so sender 3 uses the
' Snd2 fields of CnfgSnd23Prm and sender 6 uses the Snd5 fields of CnfgSnd45Prm. SndUsr_Define is
' shared scratch that every call overwrites, so afterwards it holds only the last sender's table.
Imports D9001D.General
Imports D9001D.ModBusRam
Imports D9001D.MainControlModule
Imports D9001D.RackDataModule

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form


#Region "Sender Configuration"
    ''' <summary>
    ''' Fills the sender 3 page from the Snd2 fields of CnfgSnd23Prm and SndTable slot 2. The order
    ''' matters: the type combo is set before CompareSender reads its SelectedIndex, and the table
    ''' is in SndTable before CompareSender receives it.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        ' Set up Sender 3 page according to Stored Config
        Try
            Dim ConfigCode As UInt16
            Dim SndCntrlData As SndTypDataPars
            Dim ConfigMsgStr As String
            Dim SVal As Decimal
            Dim ThsVal As Short

            ' The packed type word is decoded once. Its fields set the four combo boxes here and
            ' the four enable check boxes further down.
            ConfigCode = CnfgSnd23Prm.Snd2TypParam
            SndCntrlData = ParseSndData(ConfigCode)

            ' SetCmbBxIndex takes each decoded field as a selection index. CmbBx_SndTyp_Snd3 has
            ' to be set here because its SelectedIndex is passed to CompareSender below.
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndCntrlData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndCntrlData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndCntrlData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndCntrlData.AlarmOpn)

            For I As Integer = 0 To 15
                ModBusRam.SndUsr_Define(I, 0) = CnfgSnd23Prm.Snd2Table(2 * I)
                ModBusRam.SndUsr_Define(I, 1) = CnfgSnd23Prm.Snd2Table(2 * I + 1)
            Next

            ' The same 16 pairs go from the shared scratch array into SndTable slot 2. That slot
            ' keeps sender 3's copy after later calls overwrite SndUsr_Define.
            For I As Integer = 0 To 15
                SndTable(2, I, 0) = ModBusRam.SndUsr_Define(I, 0)
                SndTable(2, I, 1) = ModBusRam.SndUsr_Define(I, 1)
            Next

            'show senor details
            SetMaxValSndCntrl(2)

            ' CompareSender gets the 16-row count, SndTable with slot 2, the sender type just
            ' selected and the shared sender dictionaries. The string it returns becomes the
            ' selection of the input-type combo box.
            ConfigMsgStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

            CmbBx_InpTyp_Snd3.SelectedItem = ConfigMsgStr

            ' ChrToStr turns each stored character field into text for the masked boxes: the
            ' sender name and the low and high alarm texts.
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Each enable box is ticked only when its decoded flag is exactly 1. Any other value,
            ' not just 0, leaves it cleared.
            If SndCntrlData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd3.Checked = True _
                                       Else ChckBx_LowAlrmEnb_Snd3.Checked = False

            If SndCntrlData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd3.Checked = True _
                                       Else ChckBx_LowWarnEnb_Snd3.Checked = False

            If SndCntrlData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd3.Checked = True _
                                       Else ChckBx_HighAlrmEnb_Snd3.Checked = False

            If SndCntrlData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd3.Checked = True _
                                       Else ChckBx_HighWarnEnb_Snd3.Checked = False

            ' These are reset before the threshold blocks. A threshold whose enable box is cleared
            ' is skipped entirely, so its track bar and numeric box keep whatever values they
            ' already held.
            SVal = 0
            ThsVal = 0

            ' The blocks test the check boxes just set rather than SndCntrlData, so the
            ' flag-to-box step must run first.
            If ChckBx_LowAlrmEnb_Snd3.Checked Then

                ' The stored limit is clamped to the track bar's current Minimum and Maximum so
                ' that setting Value stays in range. The range used is whatever the track bar
                ' holds once SetMaxValSndCntrl has run.
                ThsVal = CnfgSnd23Prm.Snd2LowAlrmLim

                If ThsVal > TrckBr_LowAlrm_Snd3.Maximum Then ThsVal = TrckBr_LowAlrm_Snd3.Maximum
                If ThsVal < TrckBr_LowAlrm_Snd3.Minimum Then ThsVal = TrckBr_LowAlrm_Snd3.Minimum

                TrckBr_LowAlrm_Snd3.Value = ThsVal
                SVal = ThsVal
                ' The track bar holds the raw value and the numeric box shows it divided by 10.
                ' SVal is Decimal, so 253 shows as exactly 25.3. If the scaled value falls outside
                ' the numeric box's own range, its Value setter throws and control jumps to the
                ' catch block.
                NumUpDwn_LowAlrm_Snd3.Value = SVal / 10
            End If

            ' The low warning goes through the same clamp-then-scale steps against its own track
            ' bar's range. ThsVal is reassigned, so nothing carries over from the low alarm block.
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                ThsVal = CnfgSnd23Prm.Snd2LowWarnLim

                If ThsVal > TrckBr_LowWarn_Snd3.Maximum Then ThsVal = TrckBr_LowWarn_Snd3.Maximum
                If ThsVal < TrckBr_LowWarn_Snd3.Minimum Then ThsVal = TrckBr_LowWarn_Snd3.Minimum

                TrckBr_LowWarn_Snd3.Value = ThsVal
                SVal = ThsVal
                NumUpDwn_LowWarn_Snd3.Value = SVal / 10
            End If

            ' The high alarm limit is clamped to its track bar. With a range of 0 to 1000, a
            ' stored 1200 becomes 1000 and the numeric box shows 100.
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                ThsVal = CnfgSnd23Prm.Snd2HighAlrmLim

                If ThsVal > TrckBr_HighAlrm_Snd3.Maximum Then ThsVal = TrckBr_HighAlrm_Snd3.Maximum
                If ThsVal < TrckBr_HighAlrm_Snd3.Minimum Then ThsVal = TrckBr_HighAlrm_Snd3.Minimum

                TrckBr_HighAlrm_Snd3.Value = ThsVal
                SVal = ThsVal
                NumUpDwn_HighAlrm_Snd3.Value = SVal / 10
            End If

            ' High warning is the last step. If it throws, every earlier control on this page has
            ' already been updated.
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                ThsVal = CnfgSnd23Prm.Snd2HighWarnLim

                If ThsVal > TrckBr_HighWarn_Snd3.Maximum Then ThsVal = TrckBr_HighWarn_Snd3.Maximum
                If ThsVal < TrckBr_HighWarn_Snd3.Minimum Then ThsVal = TrckBr_HighWarn_Snd3.Minimum

                TrckBr_HighWarn_Snd3.Value = ThsVal
                SVal = ThsVal
                NumUpDwn_HighWarn_Snd3.Value = SVal / 10
            End If

        Catch ex As Exception
            ' An exception ends the fill at the failing step. Controls set before it keep their
            ' new values and later ones keep their old values, and its message is shown.
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sender 4 page in the same order as sender 3, reading the Snd3 fields of
    ''' CnfgSnd23Prm and writing SndTable slot 3.
    ''' </summary>
    Private Sub SetPageSnd4Config()
        ' Set up Sender 4 page according to Stored Config
        Try
            Dim ConfigCode As UInt16
            Dim SndCntrlData As SndTypDataPars
            Dim ConfigMsgStr As String
            Dim SVal As Decimal
            Dim ThsVal As Short

            ' Sender 4's packed type word comes from the same CnfgSnd23Prm structure that sender 3
            ' reads, taken from its Snd3 field.
            ConfigCode = CnfgSnd23Prm.Snd3TypParam
            SndCntrlData = ParseSndData(ConfigCode)

            SetCmbBxIndex(CmbBx_SndTyp_Snd4, SndCntrlData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd4, SndCntrlData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd4, SndCntrlData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd4, SndCntrlData.AlarmOpn)

            ' This overwrites the scratch rows that sender 3 loaded. Sender 3's data remains in
            ' SndTable slot 2.
            For I As Integer = 0 To 15
                ModBusRam.SndUsr_Define(I, 0) = CnfgSnd23Prm.Snd3Table(2 * I)
                ModBusRam.SndUsr_Define(I, 1) = CnfgSnd23Prm.Snd3Table(2 * I + 1)
            Next

            ' Slot 3 has to be complete before CompareSender below receives SndTable.
            For I As Integer = 0 To 15
                SndTable(3, I, 0) = ModBusRam.SndUsr_Define(I, 0)
                SndTable(3, I, 1) = ModBusRam.SndUsr_Define(I, 1)
            Next

            'show senor details
            SetMaxValSndCntrl(3)

            ' Slot index 3 and the sender 4 type combo are passed, so the lookup matches this
            ' sender's table against this sender's type selection.
            ConfigMsgStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 3, CmbBx_SndTyp_Snd4.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

            CmbBx_InpTyp_Snd4.SelectedItem = ConfigMsgStr

            MskdTxtBx_SndName_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3NameStr)
            MskdTxtBx_LowAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd4.Text = ChrToStr(CnfgSnd23Prm.Snd3HighAlrmStr)

            ' The check boxes are set before the threshold blocks because those blocks read
            ' Checked, not the decoded flags.
            If SndCntrlData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd4.Checked = True _
                                       Else ChckBx_LowAlrmEnb_Snd4.Checked = False

            If SndCntrlData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd4.Checked = True _
                                       Else ChckBx_LowWarnEnb_Snd4.Checked = False

            If SndCntrlData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd4.Checked = True _
                                       Else ChckBx_HighAlrmEnb_Snd4.Checked = False

            If SndCntrlData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd4.Checked = True _
                                       Else ChckBx_HighWarnEnb_Snd4.Checked = False

            SVal = 0
            ThsVal = 0

            If ChckBx_LowAlrmEnb_Snd4.Checked Then
                ThsVal = CnfgSnd23Prm.Snd3LowAlrmLim

                ' Values above the track bar's Maximum are lowered to it and values below its
                ' Minimum are raised to it.
                If ThsVal > TrckBr_LowAlrm_Snd4.Maximum Then ThsVal = TrckBr_LowAlrm_Snd4.Maximum
                If ThsVal < TrckBr_LowAlrm_Snd4.Minimum Then ThsVal = TrckBr_LowAlrm_Snd4.Minimum

                TrckBr_LowAlrm_Snd4.Value = ThsVal
                SVal = ThsVal
                NumUpDwn_LowAlrm_Snd4.Value = SVal / 10
            End If

            If ChckBx_LowWarnEnb_Snd4.Checked Then
                ThsVal = CnfgSnd23Prm.Snd3LowWarnLim

                If ThsVal > TrckBr_LowWarn_Snd4.Maximum Then ThsVal = TrckBr_LowWarn_Snd4.Maximum
                If ThsVal < TrckBr_LowWarn_Snd4.Minimum Then ThsVal = TrckBr_LowWarn_Snd4.Minimum

                TrckBr_LowWarn_Snd4.Value = ThsVal
                SVal = ThsVal
                NumUpDwn_LowWarn_Snd4.Value = SVal / 10
            End If

            If ChckBx_HighAlrmEnb_Snd4.Checked Then
                ThsVal = CnfgSnd23Prm.Snd3HighAlrmLim

                If ThsVal > TrckBr_HighAlrm_Snd4.Maximum Then ThsVal = TrckBr_HighAlrm_Snd4.Maximum
                If ThsVal < TrckBr_HighAlrm_Snd4.Minimum Then ThsVal = TrckBr_HighAlrm_Snd4.Minimum

                TrckBr_HighAlrm_Snd4.Value = ThsVal
                SVal = ThsVal
                ' The display is scaled by 10, so a stored 75 shows as 7.5.
                NumUpDwn_HighAlrm_Snd4.Value = SVal / 10
            End If

            If ChckBx_HighWarnEnb_Snd4.Checked Then
                ThsVal = CnfgSnd23Prm.Snd3HighWarnLim

                If ThsVal > TrckBr_HighWarn_Snd4.Maximum Then ThsVal = TrckBr_HighWarn_Snd4.Maximum
                If ThsVal < TrckBr_HighWarn_Snd4.Minimum Then ThsVal = TrckBr_HighWarn_Snd4.Minimum

                TrckBr_HighWarn_Snd4.Value = ThsVal
                SVal = ThsVal
                NumUpDwn_HighWarn_Snd4.Value = SVal / 10
            End If

        Catch ex As Exception
            ' The message prefix names this method, so a failure shows which sender page stopped
            ' part way.
            MsgBox("SetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sender 5 page following the sender 3 sequence. The source is the Snd4 fields of
    ''' CnfgSnd45Prm and the target is SndTable slot 4.
    ''' </summary>
    Private Sub SetPageSnd5Config()
        ' Set up Sender 5 page according to Stored Config
        Try
            Dim ConfigCode As UInt16
            Dim SndCntrlData As SndTypDataPars
            Dim ConfigMsgStr As String
            Dim SVal As Decimal
            Dim ThsVal As Short

            ' Any DeviceType other than 1 skips the whole body. The page then keeps its previous
            ' values, and neither SndTable slot 4 nor SndUsr_Define is touched.
            If DeviceType = 1 Then            ' For future

                ConfigCode = CnfgSnd45Prm.Snd4TypParam
                SndCntrlData = ParseSndData(ConfigCode)

                SetCmbBxIndex(CmbBx_SndTyp_Snd5, SndCntrlData.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd5, SndCntrlData.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd5, SndCntrlData.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd5, SndCntrlData.AlarmOpn)

                For I As Integer = 0 To 15
                    ModBusRam.SndUsr_Define(I, 0) = CnfgSnd45Prm.Snd4Table(2 * I)
                    ModBusRam.SndUsr_Define(I, 1) = CnfgSnd45Prm.Snd4Table(2 * I + 1)
                Next

                For I As Integer = 0 To 15
                    SndTable(4, I, 0) = ModBusRam.SndUsr_Define(I, 0)
                    SndTable(4, I, 1) = ModBusRam.SndUsr_Define(I, 1)
                Next


                'show senor details
                SetMaxValSndCntrl(4)

                ' CompareSender runs on slot 4 together with the sender 5 type combo, which
                ' SetCmbBxIndex set a few lines above.
                ConfigMsgStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 4, CmbBx_SndTyp_Snd5.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

                CmbBx_InpTyp_Snd5.SelectedItem = ConfigMsgStr

                MskdTxtBx_SndName_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4NameStr)
                MskdTxtBx_LowAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd5.Text = ChrToStr(CnfgSnd45Prm.Snd4HighAlrmStr)

                ' A flag equal to 1 ticks the box and anything else clears it.
                If SndCntrlData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd5.Checked = True _
                                           Else ChckBx_LowAlrmEnb_Snd5.Checked = False

                If SndCntrlData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd5.Checked = True _
                                           Else ChckBx_LowWarnEnb_Snd5.Checked = False

                If SndCntrlData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd5.Checked = True _
                                           Else ChckBx_HighAlrmEnb_Snd5.Checked = False

                If SndCntrlData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd5.Checked = True _
                                           Else ChckBx_HighWarnEnb_Snd5.Checked = False

                SVal = 0
                ThsVal = 0

                If ChckBx_LowAlrmEnb_Snd5.Checked Then

                    ThsVal = CnfgSnd45Prm.Snd4LowAlrmLim

                    ' Clamping keeps the stored limit inside the low alarm track bar's range
                    ' before Value is assigned.
                    If ThsVal > TrckBr_LowAlrm_Snd5.Maximum Then ThsVal = TrckBr_LowAlrm_Snd5.Maximum
                    If ThsVal < TrckBr_LowAlrm_Snd5.Minimum Then ThsVal = TrckBr_LowAlrm_Snd5.Minimum

                    TrckBr_LowAlrm_Snd5.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_LowAlrm_Snd5.Value = SVal / 10
                End If

                If ChckBx_LowWarnEnb_Snd5.Checked Then
                    ThsVal = CnfgSnd45Prm.Snd4LowWarnLim

                    If ThsVal > TrckBr_LowWarn_Snd5.Maximum Then ThsVal = TrckBr_LowWarn_Snd5.Maximum
                    If ThsVal < TrckBr_LowWarn_Snd5.Minimum Then ThsVal = TrckBr_LowWarn_Snd5.Minimum

                    TrckBr_LowWarn_Snd5.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_LowWarn_Snd5.Value = SVal / 10
                End If


                If ChckBx_HighAlrmEnb_Snd5.Checked Then
                    ThsVal = CnfgSnd45Prm.Snd4HighAlrmLim

                    If ThsVal > TrckBr_HighAlrm_Snd5.Maximum Then ThsVal = TrckBr_HighAlrm_Snd5.Maximum
                    If ThsVal < TrckBr_HighAlrm_Snd5.Minimum Then ThsVal = TrckBr_HighAlrm_Snd5.Minimum

                    TrckBr_HighAlrm_Snd5.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_HighAlrm_Snd5.Value = SVal / 10
                End If

                ' Like the other thresholds, the high warning is left unchanged when its enable
                ' box is cleared.
                If ChckBx_HighWarnEnb_Snd5.Checked Then
                    ThsVal = CnfgSnd45Prm.Snd4HighWarnLim

                    If ThsVal > TrckBr_HighWarn_Snd5.Maximum Then ThsVal = TrckBr_HighWarn_Snd5.Maximum
                    If ThsVal < TrckBr_HighWarn_Snd5.Minimum Then ThsVal = TrckBr_HighWarn_Snd5.Minimum

                    TrckBr_HighWarn_Snd5.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_HighWarn_Snd5.Value = SVal / 10
                End If
            End If

        Catch ex As Exception
            MsgBox("SetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sender 6 page from the Snd5 fields of CnfgSnd45Prm into SndTable slot 5. It does
    ''' so only when DeviceType is 1, the same condition as sender 5.
    ''' </summary>
    Private Sub SetPageSnd6Config()
        ' Set up Sender 6 page according to Stored Config
        Try
            Dim ConfigCode As UInt16
            Dim SndCntrlData As SndTypDataPars
            Dim ConfigMsgStr As String
            Dim SVal As Decimal
            Dim ThsVal As Short

            If DeviceType = 1 Then            ' For future

                ConfigCode = CnfgSnd45Prm.Snd5TypParam
                SndCntrlData = ParseSndData(ConfigCode)

                SetCmbBxIndex(CmbBx_SndTyp_Snd6, SndCntrlData.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd6, SndCntrlData.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd6, SndCntrlData.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd6, SndCntrlData.AlarmOpn)

                ' The shared scratch array is overwritten again, now with Snd5Table. Sender 5's
                ' rows stay in SndTable slot 4.
                For I As Integer = 0 To 15
                    ModBusRam.SndUsr_Define(I, 0) = CnfgSnd45Prm.Snd5Table(2 * I)
                    ModBusRam.SndUsr_Define(I, 1) = CnfgSnd45Prm.Snd5Table(2 * I + 1)
                Next

                For I As Integer = 0 To 15
                    SndTable(5, I, 0) = ModBusRam.SndUsr_Define(I, 0)
                    SndTable(5, I, 1) = ModBusRam.SndUsr_Define(I, 1)
                Next


                'show senor details
                SetMaxValSndCntrl(5)

                ' Slot 5 and the sender 6 type combo go to CompareSender. Its result is selected
                ' in the sender 6 input-type box.
                ConfigMsgStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 5, CmbBx_SndTyp_Snd6.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)

                CmbBx_InpTyp_Snd6.SelectedItem = ConfigMsgStr

                MskdTxtBx_SndName_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5NameStr)
                MskdTxtBx_LowAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd6.Text = ChrToStr(CnfgSnd45Prm.Snd5HighAlrmStr)

                If SndCntrlData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd6.Checked = True _
                Else ChckBx_LowAlrmEnb_Snd6.Checked = False

                If SndCntrlData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd6.Checked = True _
                Else ChckBx_LowWarnEnb_Snd6.Checked = False

                If SndCntrlData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd6.Checked = True _
                Else ChckBx_HighAlrmEnb_Snd6.Checked = False

                If SndCntrlData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd6.Checked = True _
                Else ChckBx_HighWarnEnb_Snd6.Checked = False

                SVal = 0
                ThsVal = 0

                ' The threshold blocks each clamp to their track bar first, then show the value
                ' divided by 10.
                If ChckBx_LowAlrmEnb_Snd6.Checked Then

                    ThsVal = CnfgSnd45Prm.Snd5LowAlrmLim

                    If ThsVal > TrckBr_LowAlrm_Snd6.Maximum Then ThsVal = TrckBr_LowAlrm_Snd6.Maximum
                    If ThsVal < TrckBr_LowAlrm_Snd6.Minimum Then ThsVal = TrckBr_LowAlrm_Snd6.Minimum

                    TrckBr_LowAlrm_Snd6.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_LowAlrm_Snd6.Value = SVal / 10
                End If

                If ChckBx_LowWarnEnb_Snd6.Checked Then
                    ThsVal = CnfgSnd45Prm.Snd5LowWarnLim

                    If ThsVal > TrckBr_LowWarn_Snd6.Maximum Then ThsVal = TrckBr_LowWarn_Snd6.Maximum
                    If ThsVal < TrckBr_LowWarn_Snd6.Minimum Then ThsVal = TrckBr_LowWarn_Snd6.Minimum

                    TrckBr_LowWarn_Snd6.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_LowWarn_Snd6.Value = SVal / 10
                End If

                If ChckBx_HighAlrmEnb_Snd6.Checked Then
                    ThsVal = CnfgSnd45Prm.Snd5HighAlrmLim

                    If ThsVal > TrckBr_HighAlrm_Snd6.Maximum Then ThsVal = TrckBr_HighAlrm_Snd6.Maximum
                    If ThsVal < TrckBr_HighAlrm_Snd6.Minimum Then ThsVal = TrckBr_HighAlrm_Snd6.Minimum

                    TrckBr_HighAlrm_Snd6.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_HighAlrm_Snd6.Value = SVal / 10
                End If

                ' If setting any control throws, the rest of sender 6's page is left as it was.
                If ChckBx_HighWarnEnb_Snd6.Checked Then
                    ThsVal = CnfgSnd45Prm.Snd5HighWarnLim

                    If ThsVal > TrckBr_HighWarn_Snd6.Maximum Then ThsVal = TrckBr_HighWarn_Snd6.Maximum
                    If ThsVal < TrckBr_HighWarn_Snd6.Minimum Then ThsVal = TrckBr_HighWarn_Snd6.Minimum

                    TrckBr_HighWarn_Snd6.Value = ThsVal
                    SVal = ThsVal
                    NumUpDwn_HighWarn_Snd6.Value = SVal / 10
                End If
            End If

        Catch ex As Exception
            ' The failure is reported with this method's name, and the page is not rolled back.
            MsgBox("SetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
