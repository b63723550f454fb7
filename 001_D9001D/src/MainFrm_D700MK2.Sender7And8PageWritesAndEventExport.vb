' Loads the sender 7 and sender 8 setting pages from the device configuration record, refreshes
' the alarm value labels of senders 1 to 8, and handles the event list buttons and the export of
' the event grid to a file. The two page loaders run only for device type 1. Each one reads its
' zero-based slot (6 or 7) of CnfgSnd67Prm, copies that slot's channel table into the shared
' SndTable, and then sets combo boxes, texts, check boxes, track bars and up-downs in a fixed
' order. The read and write buttons do not talk to the device themselves. They set RequestType,
' RequestPending and FastRqstRspns for the code that reads those flags. The export stamps
' FileSaveTime into the file name before the CSV writer puts the same time into the file header.
Imports D9001D
Imports D9001D.MainControlModule
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region " Methods "

    ''' <summary>
    ''' Fills the page of the seventh sender from the Snd6 fields of CnfgSnd67Prm and row 6 of
    ''' SndTable, because both are numbered from zero. Any exception stops the filling at that
    ''' point, and its message is shown only when ConsoleOutputEnable is set.
    ''' </summary>
    Private Sub SetPageSnd7Config()

        Try

            ' For any other device type this does nothing, and the page keeps the values it
            ' already had.
            If DeviceType = 1 Then

                ' SenderType Nummer ermitteln und zum vergleichen
                ' mit dem Ausgewählten setzen
                Dim tmp_SndTypParams = CnfgSnd67Prm.Snd6TypParam
                ' ParseSndData splits the packed type parameter into the fields used below: sender
                ' type, alarm level, alarm handling, open alarm and the four enable flags.
                Dim TmpSndTyp = ParseSndData(tmp_SndTypParams)

                ' The type combo must be set before CompareSender further down, because that call
                ' reads its SelectedIndex.
                SetCmbBxIndex(CmbBx_SndTyp_Snd7, TmpSndTyp.SndTyp)

                SetCmbBxIndex(CmbBx_AlrmTyp_Snd7, TmpSndTyp.AlarmLvl)

                SetCmbBxIndex(CmbBx_AlrmHndl_Snd7, TmpSndTyp.AlarmHnd)

                SetCmbBxIndex(CmbBx_OpnAlrm_Snd7, TmpSndTyp.AlarmOpn)

                ' SenderTable nach Auswahl lesen und 
                ' Senderliste ausgeben

                For Chn As Int32 = 0 To 15
                    ' Snd6Table holds 16 channel pairs one after another, so channel Chn sits at
                    ' elements 2*Chn and 2*Chn+1. For example, channel 3 uses elements 6 and 7.
                    SndUsr_Define(Chn, 0) = (CnfgSnd67Prm.Snd6Table(Chn * 2))
                    SndUsr_Define(Chn, 1) = (CnfgSnd67Prm.Snd6Table((Chn * 2) + 1))
                Next Chn

                For HrwInCh As Int32 = 0 To 15
                    ' The copy into row 6 of the shared SndTable must come first, because
                    ' SetMaxValSndCntrl(6) and CompareSender both read that row.
                    SndTable(6, HrwInCh, 0) = SndUsr_Define(HrwInCh, 0)
                    SndTable(6, HrwInCh, 1) = SndUsr_Define(HrwInCh, 1)
                Next HrwInCh

                ' Max wert dieser zuordnung wird gesetzt
                SetMaxValSndCntrl(6)

                ' If the returned string is not an item of the input type combo, setting
                ' SelectedItem leaves the combo's current selection unchanged.
                Dim selectedString = CompareSender(listOfSenderValuesDict, 16, SndTable, 6, CmbBx_SndTyp_Snd7.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd7.SelectedItem = selectedString


                MskdTxtBx_SndName_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)

                MskdTxtBx_LowAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)


                MskdTxtBx_HighAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)

                ' Only a flag value of exactly 1 checks a box. Any other value clears it.
                If TmpSndTyp.LoAlrm = 1 Then

                    ChckBx_LowAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd7.Checked = False

                End If

                If TmpSndTyp.LoWarn = 1 Then

                    ChckBx_LowWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd7.Checked = False

                End If

                If TmpSndTyp.HiAlrm = 1 Then

                    ChckBx_HighAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd7.Checked = False

                End If

                If TmpSndTyp.HiWarn = 1 Then
                    ChckBx_HighWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd7.Checked = False

                End If

                ' The Decimal copy lets the division by 10 keep tenths exactly. The raw limits are
                ' Int16 values.
                Dim lclDecmPos As Decimal = 0.0
                Dim lclLimSnd As Int16 = 0

                ' A limit is loaded only while its enable box is checked. When the box is clear,
                ' the track bar and up-down keep their earlier values.
                If ChckBx_LowAlrmEnb_Snd7.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd6LowAlrmLim

                    ' The stored limit is clamped to the track bar's range first, because a
                    ' TrackBar throws ArgumentOutOfRangeException for a Value outside
                    ' Minimum..Maximum. That exception would jump to Catch and skip the remaining
                    ' limits.
                    If lclLimSnd > (TrckBr_LowAlrm_Snd7.Maximum) Then
                        lclLimSnd = TrckBr_LowAlrm_Snd7.Maximum
                    End If

                    If lclLimSnd < (TrckBr_LowAlrm_Snd7.Minimum) Then
                        lclLimSnd = TrckBr_LowAlrm_Snd7.Minimum
                    End If

                    TrckBr_LowAlrm_Snd7.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    ' The track bar works in tenths and the up-down in whole units. For example, a
                    ' raw limit of 235 puts 235 on the track bar and 23.5 in the up-down.
                    NumUpDwn_LowAlrm_Snd7.Value = (lclDecmPos / 10)
                End If


                ' Loads the low warning limit with the same clamping and tenths scaling as the low
                ' alarm limit.
                If ChckBx_LowWarnEnb_Snd7.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd6LowWarnLim
                    If lclLimSnd > (TrckBr_LowWarn_Snd7.Maximum) Then
                        lclLimSnd = TrckBr_LowWarn_Snd7.Maximum
                    End If

                    If lclLimSnd < (TrckBr_LowWarn_Snd7.Minimum) Then
                        lclLimSnd = TrckBr_LowWarn_Snd7.Minimum
                    End If

                    TrckBr_LowWarn_Snd7.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_LowWarn_Snd7.Value = (lclDecmPos / 10)
                End If


                ' Loads the high alarm limit the same way, clamped to its own track bar.
                If ChckBx_HighAlrmEnb_Snd7.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd6HighAlrmLim

                    If lclLimSnd > (TrckBr_HighAlrm_Snd7.Maximum) Then
                        lclLimSnd = TrckBr_HighAlrm_Snd7.Maximum
                    End If

                    If lclLimSnd < (TrckBr_HighAlrm_Snd7.Minimum) Then
                        lclLimSnd = TrckBr_HighAlrm_Snd7.Minimum
                    End If

                    TrckBr_HighAlrm_Snd7.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_HighAlrm_Snd7.Value = (lclDecmPos / 10)
                End If


                ' Loads the high warning limit the same way. It is the last step of the page.
                If ChckBx_HighWarnEnb_Snd7.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd6HighWarnLim
                    If lclLimSnd > (TrckBr_HighWarn_Snd7.Maximum) Then
                        lclLimSnd = TrckBr_HighWarn_Snd7.Maximum
                    End If

                    If lclLimSnd < (TrckBr_HighWarn_Snd7.Minimum) Then
                        lclLimSnd = TrckBr_HighWarn_Snd7.Minimum
                    End If

                    TrckBr_HighWarn_Snd7.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_HighWarn_Snd7.Value = (lclDecmPos / 10)
                End If

            End If


        Catch ex As Exception

            ' Without ConsoleOutputEnable the error is dropped silently, and the page stays partly
            ' filled.
            If MBVariable.ConsoleOutputEnable = True Then
                MsgBox("SetPageSnd7Config() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors SetPageSnd7Config for the eighth sender, using the Snd7 fields of CnfgSnd67Prm and
    ''' row 7 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd8Config()

        Try

            If DeviceType = 1 Then

                ' SenderType Nummer ermitteln und zum vergleichen
                ' mit dem Ausgewählten setzen
                Dim tmp_SndTypParams = CnfgSnd67Prm.Snd7TypParam
                ' The packed type parameter of slot 7 gives the same fields that the
                ' seventh-sender page reads from slot 6.
                Dim TmpSndTyp = ParseSndData(tmp_SndTypParams)

                SetCmbBxIndex(CmbBx_SndTyp_Snd8, TmpSndTyp.SndTyp)

                SetCmbBxIndex(CmbBx_AlrmTyp_Snd8, TmpSndTyp.AlarmLvl)

                SetCmbBxIndex(CmbBx_AlrmHndl_Snd8, TmpSndTyp.AlarmHnd)

                SetCmbBxIndex(CmbBx_OpnAlrm_Snd8, TmpSndTyp.AlarmOpn)

                ' SenderTable nach Auswahl lesen und 
                ' Senderliste ausgeben

                For Chn As Int32 = 0 To 15
                    ' Channel Chn of Snd7Table sits at elements 2*Chn and 2*Chn+1, so the last
                    ' channel, 15, uses elements 30 and 31.
                    SndUsr_Define(Chn, 0) = (CnfgSnd67Prm.Snd7Table(Chn * 2))
                    SndUsr_Define(Chn, 1) = (CnfgSnd67Prm.Snd7Table((Chn * 2) + 1))
                Next Chn

                For HrwInCh As Int32 = 0 To 15
                    ' Row 7 of SndTable has to be filled before SetMaxValSndCntrl(7) and
                    ' CompareSender read it.
                    SndTable(7, HrwInCh, 0) = SndUsr_Define(HrwInCh, 0)
                    SndTable(7, HrwInCh, 1) = SndUsr_Define(HrwInCh, 1)
                Next HrwInCh

                ' Max wert dieser zuordnung wird gesetzt
                SetMaxValSndCntrl(7)

                ' CompareSender reads CmbBx_SndTyp_Snd8.SelectedIndex, which was set from the
                ' parsed type a few lines above.
                Dim selectedString = CompareSender(listOfSenderValuesDict, 16, SndTable, 7, CmbBx_SndTyp_Snd8.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd8.SelectedItem = selectedString


                MskdTxtBx_SndName_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7NameStr)

                MskdTxtBx_LowAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7LowAlrmStr)


                MskdTxtBx_HighAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7HighAlrmStr)

                If TmpSndTyp.LoAlrm = 1 Then

                    ChckBx_LowAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd8.Checked = False

                End If

                If TmpSndTyp.LoWarn = 1 Then

                    ChckBx_LowWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd8.Checked = False

                End If

                If TmpSndTyp.HiAlrm = 1 Then

                    ChckBx_HighAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd8.Checked = False

                End If

                If TmpSndTyp.HiWarn = 1 Then

                    ChckBx_HighWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd8.Checked = False

                End If


                Dim lclDecmPos As Decimal = 0.0
                Dim lclLimSnd As Int16 = 0

                ' Each of the four limits is clamped to its own track bar and then shown in
                ' tenths. For example, a raw 1200 shows as 120.0 when the bar allows it.
                If ChckBx_LowAlrmEnb_Snd8.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd7LowAlrmLim

                    If lclLimSnd > (TrckBr_LowAlrm_Snd8.Maximum) Then
                        lclLimSnd = TrckBr_LowAlrm_Snd8.Maximum
                    End If

                    If lclLimSnd < (TrckBr_LowAlrm_Snd8.Minimum) Then
                        lclLimSnd = TrckBr_LowAlrm_Snd8.Minimum
                    End If

                    TrckBr_LowAlrm_Snd8.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_LowAlrm_Snd8.Value = (lclDecmPos / 10)
                End If


                If ChckBx_LowWarnEnb_Snd8.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd7LowWarnLim
                    If lclLimSnd > (TrckBr_LowWarn_Snd8.Maximum) Then
                        lclLimSnd = TrckBr_LowWarn_Snd8.Maximum
                    End If

                    If lclLimSnd < (TrckBr_LowWarn_Snd8.Minimum) Then
                        lclLimSnd = TrckBr_LowWarn_Snd8.Minimum
                    End If

                    TrckBr_LowWarn_Snd8.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_LowWarn_Snd8.Value = (lclDecmPos / 10)
                End If


                If ChckBx_HighAlrmEnb_Snd8.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd7HighAlrmLim
                    If lclLimSnd > (TrckBr_HighAlrm_Snd8.Maximum) Then
                        lclLimSnd = TrckBr_HighAlrm_Snd8.Maximum
                    End If

                    If lclLimSnd < (TrckBr_HighAlrm_Snd8.Minimum) Then
                        lclLimSnd = TrckBr_HighAlrm_Snd8.Minimum
                    End If

                    TrckBr_HighAlrm_Snd8.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_HighAlrm_Snd8.Value = (lclDecmPos / 10)
                End If


                If ChckBx_HighWarnEnb_Snd8.Checked Then

                    lclLimSnd = CnfgSnd67Prm.Snd7HighWarnLim
                    If lclLimSnd > (TrckBr_HighWarn_Snd8.Maximum) Then
                        lclLimSnd = TrckBr_HighWarn_Snd8.Maximum
                    End If

                    If lclLimSnd < (TrckBr_HighWarn_Snd8.Minimum) Then
                        lclLimSnd = TrckBr_HighWarn_Snd8.Minimum
                    End If

                    TrckBr_HighWarn_Snd8.Value = lclLimSnd
                    lclDecmPos = lclLimSnd
                    NumUpDwn_HighWarn_Snd8.Value = (lclDecmPos / 10)
                End If

            End If


        Catch ex As Exception

            ' The error text is shown only when ConsoleOutputEnable is set.
            If MBVariable.ConsoleOutputEnable = True Then
                MsgBox("SetPageSnd8Config() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the unit and value labels of the first sender from its current up-down values. The
    ''' type index comes from slot 0 of objSenderChart_Glb.SndTypIx, so sender n uses slot n-1.
    ''' There is no Try here, so errors reach the caller.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(0)

        ' SetUnitLblStr is called once for each unit label. Element 0 goes to the first label and
        ' element 1 to the second.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(TmpSndIx)(1)

        ' Each up-down value is converted from Decimal to Double and passed, together with the
        ' sender's type index, to CnvrtUnitToUnitStr, which gives the label text.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps as for the first sender, using slot 1 of SndTypIx.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd2.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd2.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd2.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd2.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps for the third sender, using slot 2.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd3.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd3.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd3.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd3.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps for the fourth sender, using slot 3.
    ''' </summary>
    Private Sub Rfrsh_Snd4_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(3)

        Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd4.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd4.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd4.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd4.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps for the fifth sender, using slot 4.
    ''' </summary>
    Private Sub Rfrsh_Snd5_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(4)

        Lbl_AlrmUnit1_Snd5.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd5.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd5.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd5.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd5.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd5.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps for the sixth sender, using slot 5.
    ''' </summary>
    Private Sub Rfrsh_Snd6_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(5)

        Lbl_AlrmUnit1_Snd6.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd6.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd6.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd6.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd6.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd6.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps for the seventh sender, using slot 6.
    ''' </summary>
    Private Sub Rfrsh_Snd7_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(6)

        Lbl_AlrmUnit1_Snd7.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd7.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd7.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd7.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd7.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd7.Value), TmpSndIx)


    End Sub

    ''' <summary>
    ''' Same steps for the eighth sender, using slot 7.
    ''' </summary>
    Private Sub Rfrsh_Snd8_ValLbl()

        Dim TmpSndIx As Int32 = objSenderChart_Glb.SndTypIx(7)

        Lbl_AlrmUnit1_Snd8.Text = SetUnitLblStr(TmpSndIx)(0)
        Lbl_AlrmUnit2_Snd8.Text = SetUnitLblStr(TmpSndIx)(1)

        Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd8.Value), TmpSndIx)
        Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd8.Value), TmpSndIx)
        Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd8.Value), TmpSndIx)
        Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd8.Value), TmpSndIx)


    End Sub

#End Region


#Region " Sub Events à la     Handles ..."

    ''' <summary>
    ''' Only queues request type 7 when AllEvntEnb is set, and a click is ignored otherwise. No
    ''' events are read in this handler.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click

        If AllEvntEnb Then
            ' RequestType setzen 
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Passes straight to GetAllEvents.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    ''' <summary>
    ''' Lets the user pick a CSV or text target and writes the event grid to it. On success, the
    ''' chosen folder is remembered for the next export.
    ''' </summary>
    Private Sub EventWriteToFile()

        Try

            Dim File As SaveFileDialog = New SaveFileDialog()
            Dim Spltline(DtGrdVw_Event.ColumnCount) As String

            With File

                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True

                ' The dialog opens in the folder remembered from the last successful save.
                .InitialDirectory = EvntRcrdPathStr
                ' FileSaveTime must be set here, before the writer runs, because
                ' EventListSaveToCSV prints the same time in its header. The file name and header
                ' then agree.
                FileSaveTime = Now()
                ' The name joins the device type name, the Modbus address padded to three digits
                ' (for example, address 7 gives "_ID007") and the save time as ddMMyy_HHmmss.
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) &
                           "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & _
                            String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                ' When the dialog is cancelled, nothing is written and the path is not changed.
                If .ShowDialog() = DialogResult.OK Then

                    ' Filter index 1 is the CSV entry. Any other index, such as 2 for text, goes
                    ' to EventListSaveToText.
                    If .FilterIndex = 1 Then

                        Dim Cnt As Boolean = EventListSaveToCSV(.FileName,
                                DtGrdVw_Event)

                        If Cnt Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' The folder is stored in EvntRcrdPathStr and My.Settings only after
                            ' the writer reports success.
                            Dim fileInfo As New FileInfo(.FileName)
                            EvntRcrdPathStr = fileInfo.DirectoryName()
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    Else

                        Dim Cnt As Boolean = EventListSaveToText(.FileName,
                                DtGrdVw_Event)

                        If Cnt Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            Dim fileInfo As New FileInfo(.FileName)
                            EvntRcrdPathStr = fileInfo.DirectoryName()
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If

                    End If

                End If

                ' The dialog is disposed whether the user confirmed or cancelled.
                .Dispose()

            End With

        Catch ex As Exception

            ' Export errors are shown only when ConsoleOutputEnable is set.
            If MBVariable.ConsoleOutputEnable = True Then
                MsgBox("EventWriteToFile() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Only queues request type 8 when AllEvntEnb is set. Nothing is sent in this handler.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click

        If AllEvntEnb Then
            ' RequestType setzen 
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Writes four quoted name/value lines, a blank line, the column headers and then the grid
    ''' rows. Every field is quoted and followed by a semicolon, so each line ends with ";". Returns
    ''' True when all rows were written, and False after showing the message of any error outside
    ''' the cell loop.
    ''' </summary>
    Public Function EventListSaveToCSV(filename As String, ByVal Dgv As DataGridView) As Boolean

        Try

            Dim Zeile1 As String = ""
            Dim Zeile2 As String = ""
            Dim Dist As String = ""
            Dim Line As String = ""
            Dim Hdr As String = ""
            Dim Cntrl As String = ";"
            ' The writer opens in overwrite mode. Choosing an existing file replaces its old
            ' content. Encoding.UTF8 also writes a byte order mark at the start.
            Dim writer As New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            'Schreiben von Date, Time , EvntMesg

            Zeile1 = "" & """Device Type : """ & Cntrl &
               """" & DeviceTypNm(DeviceType) & """" & Cntrl
            ' Each metadata line has two quoted fields: a label and its value.
            writer.WriteLine(Zeile1)

            Zeile1 = "" & """Device Address : """ & Cntrl &
               """" & MBSlvAddrVar.ToString & """" & Cntrl
            writer.WriteLine(Zeile1)

            ' These use the FileSaveTime set by the caller. If no time was set, the header shows
            ' its default value.
            Zeile1 = "" & """File Save Date : """ & Cntrl &
               """" & String.Format("{0:dd.MM.yy}", FileSaveTime) & """" & Cntrl
            writer.WriteLine(Zeile1)

            Zeile1 = "" & """File Save Time : """ & Cntrl &
               """" & String.Format("{0:HH.mm.ss}", FileSaveTime) & """" & Cntrl
            writer.WriteLine(Zeile1)

            ' The blank line separates the metadata block from the table.
            writer.WriteLine()

            Zeile1 = ""

            ' Event table in csv file
            ' Write Header
            For i As Int32 = 0 To Dgv.Columns.Count - 1

                ' The header line is built once, so it can be written again after every 25 rows.
                Hdr += ("""" + String.Format("{0}", Dgv.Columns(i).HeaderText) _
                        & """" & Cntrl)

            Next

            writer.WriteLine(Hdr)

            ' RowCnt is used below only as the position of a line break within a cell. It does not
            ' count rows.
            Dim RowCnt As Int32 = 0

            ' RowCount - 2 stops before the last grid row, so that row is never written. A grid
            ' with 0 or 1 rows gives no data lines.
            For i As Int32 = 0 To Dgv.RowCount - 2
                Line = ""

                For j As Int32 = 0 To Dgv.Columns.Count - 1

                    Try

                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message, is left out of the line and the next cell follows.
                        Zeile1 = Convert.ToString(Dgv.Rows(i).Cells(j).Value)

                        ' Every CrLf in a cell becomes one space, so a record stays on one CSV
                        ' line. For example, "ab" & vbCrLf & "cd" gives InStr 3 and "ab cd". A
                        ' lone CR or LF is left as it is.
                        Dist = Zeile1
                        While Dist.Contains(vbCrLf)
                            RowCnt = InStr(Dist, vbCrLf)
                            Dist = Dist.Substring(0, RowCnt - 1) & " " &
                                Dist.Substring(RowCnt + 1, Dist.Length - RowCnt - 1)
                        End While

                        Line += ("""" + String.Format("{0}", Dist) _
                            & """" & Cntrl)

                    Catch ex As Exception

                        ' A failing cell shows a message but does not stop the export.
                        MsgBox(ex.Message, vbExclamation)

                    End Try

                Next

                writer.WriteLine(Line)

                ' A blank line and the header follow every 25th data row. For example, i = 24
                ' triggers after the 25th row and i = 49 after the 50th.
                If ((i + 1) Mod 25) = 0 Then
                    writer.WriteLine()
                    writer.WriteLine(Hdr)
                End If

            Next

            ' The writer is closed here, which flushes the buffered text to the file.
            writer.Close()

        Catch ex As Exception
            ' Any error while opening or writing ends the export and returns False to
            ' EventWriteToFile, which then skips its success message.
            MsgBox(ex.Message, vbExclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try

        Return True

    End Function

#End Region

End Class
End Namespace
