' Fills the main form's configuration pages from stored parameter blocks: the digital output
' function choices and the settings for three sensor slots. The output routines copy DigOUTParam
' entries into combo boxes one entry per box. Each sensor routine decodes a packed type word,
' copies the sensor's 16-row table through the shared ModBusRam.SndUsr_Define buffer into its slot
' of SndTable, and picks the input type by matching that table. It then fills the name, enable and
' limit controls, with limits stored in tenths and clamped to the trackbar range.
' Rfrsh_Snd1_ValLbl builds sensor 1's labels from the up-down values, so it shows loaded limits
' only after SetPageSnd1Config has run.
Imports System.Math
Imports System.Xml.XPath
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the functions of the first four outputs, taken from DigOUTParam entries 0 to 3.
    ''' SetPageExtOutConfig starts at entry 8, so entries 4 to 7 are not shown by either routine in
    ''' this file.
    ''' </summary>
    Private Sub SetPageStdOutConfig()

        ' SetCmbBxIndex receives the raw stored value, so each combo box's item order must match
        ' the numbering of the stored function codes.
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))


    End Sub

    ''' <summary>
    ''' Fills the extended output boxes from DigOUTParam entries 8 to 39. Box numbers do not follow
    ''' array order, so each box must be matched to its array index by reading the pairs listed
    ''' here.
    ''' </summary>
    Private Sub SetPageExtOutConfig()


        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT07, CnfgIOPrm.DigOUTParam(8))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT8, CnfgIOPrm.DigOUTParam(9))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT9, CnfgIOPrm.DigOUTParam(10))

        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(11))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(12))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(13))

        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(14))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(15))
        ' Box 37 sits between boxes 14 and 15 and takes entry 16; every later box reads one entry
        ' higher than a plain count from box 14 would give.
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(16))


        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(17))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(18))

        ' The index here is the constant HarmChnIxMax, not a literal; the neighbouring boxes read
        ' entries 18 and 20.
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(HarmChnIxMax))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(20))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(21))

        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(22))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(23))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(24))
        ' Box 38 takes entry 25, between box 22 (entry 24) and box 23 (entry 26).
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(25))

        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(26))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(27))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(28))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(29))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(30))

        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(31))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(32))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(33))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(34))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(35))

        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(36))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(37))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(38))
        Call Me.SetCmbBxIndex(Me.CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(39))

    End Sub
    ''' <summary>
    ''' Loads stored sensor 1 settings (the Snd0 fields) into the page. Any exception stops the load
    ''' and is shown to the operator, so every control after the failing step keeps whatever it
    ''' showed before.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        ' Snd0TypPar holds sensor 1's packed 16-bit type word; ParseSndData splits it into the
        ' fields of SndTypDataPars used below.
        Dim Snd0TypPar As UInt16
        Dim uSndTypDtaParStc As MainFrm_GB500.SndTypDataPars
        Dim _DspStr As String
        Dim l_ValLimDec As Decimal
        Dim l_LimInt16 As System.Int16

        Dim i As Integer

        Try

            Snd0TypPar = CnfgSnd01Prm.Snd0TypParam
            uSndTypDtaParStc = ParseSndData(Snd0TypPar)

            ' The sensor type index must be set before CompareSender runs, because that call reads
            ' CmbBx_SndTyp_Snd1.SelectedIndex and not the decoded field.
            Call Me.SetCmbBxIndex(Me.CmbBx_SndTyp_Snd1, uSndTypDtaParStc.SndTyp)
            Call Me.SetCmbBxIndex(Me.CmbBx_AlrmTyp_Snd1, uSndTypDtaParStc.AlarmLvl)
            Call Me.SetCmbBxIndex(Me.CmbBx_AlrmHndl_Snd1, uSndTypDtaParStc.AlarmHnd)
            Call Me.SetCmbBxIndex(Me.CmbBx_OpnAlrm_Snd1, uSndTypDtaParStc.AlarmOpn)


            ' Snd0Table is flat and holds 16 interleaved pairs, with even elements going to column
            ' 0 and odd elements to column 1. For example, i = 3 reads elements 6 and 7 into row
            ' 3.
            For i = 0 To 15

                ' ModBusRam.SndUsr_Define is shared scratch space that every sensor loader
                ' overwrites, so after a load it holds the table of whichever sensor was loaded
                ' last.
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd0Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd0Table(2 * i + 1)

            Next

            For i = 0 To 15

                ' The first index of SndTable is the sensor slot (0 for sensor 1); the other two
                ' loaders write slots 1 and 2, so the slots never overlap.
                SndTable(0, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(0, i, 1) = ModBusRam.SndUsr_Define(i, 1)

            Next

            ' This runs after SndTable slot 0 is filled and before the limits are clamped. The
            ' clamps below read the trackbars' Minimum and Maximum as they stand after this call.
            Call SetMaxValSndCntrl(0)

            ' Passes the 16-row count that matches the copy loops, slot 0 and the type just
            ' selected. The returned text is chosen as the input-type entry.
            _DspStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = _DspStr

            ' ChrToStr turns the stored character fields into the strings shown in the masked text
            ' boxes.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Only a flag value of exactly 1 ticks a box; any other decoded value clears it.
            If uSndTypDtaParStc.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd1.Checked = True Else ChckBx_LowAlrmEnb_Snd1.Checked = False
            If uSndTypDtaParStc.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd1.Checked = True Else ChckBx_LowWarnEnb_Snd1.Checked = False
            If uSndTypDtaParStc.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd1.Checked = True Else ChckBx_HighAlrmEnb_Snd1.Checked = False
            If uSndTypDtaParStc.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd1.Checked = True Else ChckBx_HighWarnEnb_Snd1.Checked = False

            ' Clears the work values so that no figure from an earlier step carries into a
            ' disabled limit.
            l_ValLimDec = 0
            l_LimInt16 = 0


            ' A limit is written only when its box is ticked. When the limit is disabled, its
            ' trackbar and up-down keep whatever they showed before.
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd0LowAlrmLim
                ' Clamps the stored value into the trackbar range, so assigning Value cannot throw
                ' for that control.
                If l_LimInt16 > TrckBr_LowAlrm_Snd1.Maximum Then l_LimInt16 = TrckBr_LowAlrm_Snd1.Maximum
                If l_LimInt16 < TrckBr_LowAlrm_Snd1.Minimum Then l_LimInt16 = TrckBr_LowAlrm_Snd1.Minimum
                TrckBr_LowAlrm_Snd1.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                ' Stored limits are in tenths. A stored 253 puts 253 on the trackbar and 25.3 in
                ' the up-down. If the quotient is outside the up-down's own range, setting Value
                ' throws, and the Catch ends the load.
                NumUpDwn_LowAlrm_Snd1.Value = l_ValLimDec / CDec(10)
            End If

            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd0LowWarnLim
                If l_LimInt16 > TrckBr_LowWarn_Snd1.Maximum Then l_LimInt16 = TrckBr_LowWarn_Snd1.Maximum
                If l_LimInt16 < TrckBr_LowWarn_Snd1.Minimum Then l_LimInt16 = TrckBr_LowWarn_Snd1.Minimum
                TrckBr_LowWarn_Snd1.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_LowWarn_Snd1.Value = l_ValLimDec / CDec(10)
            End If


            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd0HighAlrmLim
                If l_LimInt16 > TrckBr_HighAlrm_Snd1.Maximum Then l_LimInt16 = TrckBr_HighAlrm_Snd1.Maximum
                If l_LimInt16 < TrckBr_HighAlrm_Snd1.Minimum Then l_LimInt16 = TrckBr_HighAlrm_Snd1.Minimum
                TrckBr_HighAlrm_Snd1.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_HighAlrm_Snd1.Value = l_ValLimDec / CDec(10)
            End If

            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd0HighWarnLim
                If l_LimInt16 > TrckBr_HighWarn_Snd1.Maximum Then l_LimInt16 = TrckBr_HighWarn_Snd1.Maximum
                If l_LimInt16 < TrckBr_HighWarn_Snd1.Minimum Then l_LimInt16 = TrckBr_HighWarn_Snd1.Minimum
                TrckBr_HighWarn_Snd1.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_HighWarn_Snd1.Value = l_ValLimDec / CDec(10)
            End If

        Catch ex As Exception
            ' The method name is shown in the message so the operator can see which page failed;
            ' the exception goes no further.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Loads sensor 2 in the same order as sensor 1. It reads the Snd1 fields of CnfgSnd01Prm and
    ''' writes SndTable slot 1. The local names keep the Snd0 prefix, but they hold sensor 2's data.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim Snd0TypPar As UInt16
        Dim uSndTypDtaParStc As MainFrm_GB500.SndTypDataPars
        Dim _DspStr As String
        Dim l_ValLimDec As Decimal
        Dim l_LimInt16 As System.Int16

        Dim i As Integer

        Try

            Snd0TypPar = CnfgSnd01Prm.Snd1TypParam
            uSndTypDtaParStc = ParseSndData(Snd0TypPar)

            Call Me.SetCmbBxIndex(Me.CmbBx_SndTyp_Snd2, uSndTypDtaParStc.SndTyp)
            Call Me.SetCmbBxIndex(Me.CmbBx_AlrmTyp_Snd2, uSndTypDtaParStc.AlarmLvl)
            Call Me.SetCmbBxIndex(Me.CmbBx_AlrmHndl_Snd2, uSndTypDtaParStc.AlarmHnd)
            Call Me.SetCmbBxIndex(Me.CmbBx_OpnAlrm_Snd2, uSndTypDtaParStc.AlarmOpn)


            ' Rows are rebuilt from Snd1Table pairs, even elements to column 0 and odd elements to
            ' column 1. This overwrites the shared buffer that the sensor 1 load left behind.
            For i = 0 To 15

                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd1Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd1Table(2 * i + 1)

            Next

            For i = 0 To 15

                SndTable(1, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(1, i, 1) = ModBusRam.SndUsr_Define(i, 1)

            Next

            ' Slot 1 matches the SndTable slot just filled; the limit clamps below depend on the
            ' trackbar ranges as they stand after this call.
            Call SetMaxValSndCntrl(1)

            ' CompareSender reads CmbBx_SndTyp_Snd2.SelectedIndex, which was set from the decoded
            ' type word a few steps earlier.
            _DspStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = _DspStr

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            If uSndTypDtaParStc.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd2.Checked = True Else ChckBx_LowAlrmEnb_Snd2.Checked = False
            If uSndTypDtaParStc.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd2.Checked = True Else ChckBx_LowWarnEnb_Snd2.Checked = False
            If uSndTypDtaParStc.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd2.Checked = True Else ChckBx_HighAlrmEnb_Snd2.Checked = False
            If uSndTypDtaParStc.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd2.Checked = True Else ChckBx_HighWarnEnb_Snd2.Checked = False

            l_ValLimDec = 0
            l_LimInt16 = 0


            ' The same tenths rule as sensor 1 applies: a stored value of -50 gives -50 on the
            ' trackbar and -5.0 in the up-down, provided the trackbar range allows -50.
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd1LowAlrmLim
                If l_LimInt16 > TrckBr_LowAlrm_Snd2.Maximum Then l_LimInt16 = TrckBr_LowAlrm_Snd2.Maximum
                If l_LimInt16 < TrckBr_LowAlrm_Snd2.Minimum Then l_LimInt16 = TrckBr_LowAlrm_Snd2.Minimum
                TrckBr_LowAlrm_Snd2.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_LowAlrm_Snd2.Value = l_ValLimDec / CDec(10)
            End If

            If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd1LowWarnLim
                If l_LimInt16 > TrckBr_LowWarn_Snd2.Maximum Then l_LimInt16 = TrckBr_LowWarn_Snd2.Maximum
                If l_LimInt16 < TrckBr_LowWarn_Snd2.Minimum Then l_LimInt16 = TrckBr_LowWarn_Snd2.Minimum
                TrckBr_LowWarn_Snd2.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_LowWarn_Snd2.Value = l_ValLimDec / CDec(10)
            End If


            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd1HighAlrmLim
                If l_LimInt16 > TrckBr_HighAlrm_Snd2.Maximum Then l_LimInt16 = TrckBr_HighAlrm_Snd2.Maximum
                If l_LimInt16 < TrckBr_HighAlrm_Snd2.Minimum Then l_LimInt16 = TrckBr_HighAlrm_Snd2.Minimum
                TrckBr_HighAlrm_Snd2.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_HighAlrm_Snd2.Value = l_ValLimDec / CDec(10)
            End If

            If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                l_LimInt16 = CnfgSnd01Prm.Snd1HighWarnLim
                If l_LimInt16 > TrckBr_HighWarn_Snd2.Maximum Then l_LimInt16 = TrckBr_HighWarn_Snd2.Maximum
                If l_LimInt16 < TrckBr_HighWarn_Snd2.Minimum Then l_LimInt16 = TrckBr_HighWarn_Snd2.Minimum
                TrckBr_HighWarn_Snd2.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_HighWarn_Snd2.Value = l_ValLimDec / CDec(10)
            End If

        Catch ex As Exception
            ' Any failure stops the remaining steps; controls after the failing step keep their
            ' earlier contents.
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Loads sensor 3 from the Snd2 fields of the separate CnfgSnd23Prm block into SndTable slot 2,
    ''' in the same order as the other two loaders.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Dim Snd0TypPar As UInt16
        Dim uSndTypDtaParStc As MainFrm_GB500.SndTypDataPars
        Dim _DspStr As String
        Dim l_ValLimDec As Decimal
        Dim l_LimInt16 As System.Int16

        Dim i As Integer

        Try

            Snd0TypPar = CnfgSnd23Prm.Snd2TypParam
            uSndTypDtaParStc = ParseSndData(Snd0TypPar)

            Call Me.SetCmbBxIndex(Me.CmbBx_SndTyp_Snd3, uSndTypDtaParStc.SndTyp)
            Call Me.SetCmbBxIndex(Me.CmbBx_AlrmTyp_Snd3, uSndTypDtaParStc.AlarmLvl)
            Call Me.SetCmbBxIndex(Me.CmbBx_AlrmHndl_Snd3, uSndTypDtaParStc.AlarmHnd)
            Call Me.SetCmbBxIndex(Me.CmbBx_OpnAlrm_Snd3, uSndTypDtaParStc.AlarmOpn)


            For i = 0 To 15

                ' Sensor 3's pairs pass through the same shared buffer, so if this loader runs
                ' last, ModBusRam.SndUsr_Define ends up holding this table.
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd23Prm.Snd2Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd23Prm.Snd2Table(2 * i + 1)

            Next

            For i = 0 To 15

                SndTable(2, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(2, i, 1) = ModBusRam.SndUsr_Define(i, 1)

            Next

            ' Slot 2 must match the SndTable slot filled above and the slot passed to
            ' CompareSender next.
            Call SetMaxValSndCntrl(2)

            _DspStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = _DspStr

            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            If uSndTypDtaParStc.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd3.Checked = True Else ChckBx_LowAlrmEnb_Snd3.Checked = False
            If uSndTypDtaParStc.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd3.Checked = True Else ChckBx_LowWarnEnb_Snd3.Checked = False
            If uSndTypDtaParStc.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd3.Checked = True Else ChckBx_HighAlrmEnb_Snd3.Checked = False
            If uSndTypDtaParStc.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd3.Checked = True Else ChckBx_HighWarnEnb_Snd3.Checked = False

            l_ValLimDec = 0
            l_LimInt16 = 0


            ' Each limit is clamped to its own trackbar's range first, then divided by 10 for the
            ' up-down, as for the other two sensors.
            If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                l_LimInt16 = CnfgSnd23Prm.Snd2LowAlrmLim
                If l_LimInt16 > TrckBr_LowAlrm_Snd3.Maximum Then l_LimInt16 = TrckBr_LowAlrm_Snd3.Maximum
                If l_LimInt16 < TrckBr_LowAlrm_Snd3.Minimum Then l_LimInt16 = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_LowAlrm_Snd3.Value = l_ValLimDec / CDec(10)
            End If

            If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                l_LimInt16 = CnfgSnd23Prm.Snd2LowWarnLim
                If l_LimInt16 > TrckBr_LowWarn_Snd3.Maximum Then l_LimInt16 = TrckBr_LowWarn_Snd3.Maximum
                If l_LimInt16 < TrckBr_LowWarn_Snd3.Minimum Then l_LimInt16 = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_LowWarn_Snd3.Value = l_ValLimDec / CDec(10)
            End If


            If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                l_LimInt16 = CnfgSnd23Prm.Snd2HighAlrmLim
                If l_LimInt16 > TrckBr_HighAlrm_Snd3.Maximum Then l_LimInt16 = TrckBr_HighAlrm_Snd3.Maximum
                If l_LimInt16 < TrckBr_HighAlrm_Snd3.Minimum Then l_LimInt16 = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_HighAlrm_Snd3.Value = l_ValLimDec / CDec(10)
            End If

            If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                l_LimInt16 = CnfgSnd23Prm.Snd2HighWarnLim
                If l_LimInt16 > TrckBr_HighWarn_Snd3.Maximum Then l_LimInt16 = TrckBr_HighWarn_Snd3.Maximum
                If l_LimInt16 < TrckBr_HighWarn_Snd3.Minimum Then l_LimInt16 = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = l_LimInt16
                l_ValLimDec = CDec(l_LimInt16)
                NumUpDwn_HighWarn_Snd3.Value = l_ValLimDec / CDec(10)
            End If

        Catch ex As Exception
            ' The error is reported in a message box and not raised again, so the caller cannot
            ' tell whether the load finished.
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Takes the sensor type from objSenderChart_Glb.SndTypIx(0), not from the type combo box, so
    ''' the labels follow the chart's type even when the combo box differs.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim l_SndTyp As Integer

        l_SndTyp = objSenderChart_Glb.SndTypIx(0)


        ' SetUnitLblStr is called once for each label; element 0 feeds the first unit label and
        ' element 1 the second.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(l_SndTyp)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(l_SndTyp)(1)

        ' Each value label takes the up-down value, already in whole units after the divide by 10,
        ' converted by CnvrtUnitToUnitStr for the sensor type. With no Try here, any exception
        ' passes to the caller.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), l_SndTyp)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), l_SndTyp)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), l_SndTyp)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), l_SndTyp)

    End Sub

End Class
End Namespace
