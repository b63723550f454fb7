' Loads the configuration pages of the seventh and eighth sender from the CnfgSnd67Prm block,
' refreshes the unit-converted limit labels on all eight sender pages, and runs the event page.
' Each sender page is filled in a fixed order. First, ParseSndData splits the stored type word
' into combo indexes and enable flags. Next, the sender table is copied into
' ModBusRam.SndUsr_Define and then into that page's slot of SndTable. SetMaxValSndCntrl and
' CompareSender run next, and the limits are clamped and loaded last. The event buttons only set
' RequestType, RequestPending and FastRqstRspns. EventWriteToFile stamps FileSaveTime, which
' EventListSaveToCSV then reads for its header lines.
Imports System.Drawing.Text

Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Management
Imports System.Text

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Private Sub PageControl Config_Snd7&Snd8"
    ''' <summary>
    ''' Does nothing unless DeviceType is 1. Any exception shows a message box, and every step after
    ''' the failing one is skipped for this page.
    ''' </summary>
    Private Sub SetPageSnd7Config()
        Try

            If DeviceType = 1 Then
                ' Page Config Snd7
                Dim SndUsrParamTyp As UShort
                Dim SndTypParseTyp As SndTypDataPars

                ' Page indexes are zero-based, so the Snd7 page reads the Snd6* fields and uses
                ' slot 6 of SndTable.
                SndUsrParamTyp = CnfgSnd67Prm.Snd6TypParam
                SndTypParseTyp = ParseSndData(SndUsrParamTyp)

                ' Page Snd7
                Call SetCmbBxIndex(CmbBx_SndTyp_Snd7, SndTypParseTyp.SndTyp)
                Call SetCmbBxIndex(CmbBx_AlrmTyp_Snd7, SndTypParseTyp.AlarmLvl)
                Call SetCmbBxIndex(CmbBx_AlrmHndl_Snd7, SndTypParseTyp.AlarmHnd)
                Call SetCmbBxIndex(CmbBx_OpnAlrm_Snd7, SndTypParseTyp.AlarmOpn)

                ' Snd6Table is flat, with two entries per sender. Row i takes elements 2*i and
                ' 2*i+1, so sender 3 gets elements 6 and 7.
                For i = 0 To NmbrOfSenderinDevice - 1
                    ModBusRam.SndUsr_Define(i, 0) = CnfgSnd67Prm.Snd6Table(2 * i)
                    ModBusRam.SndUsr_Define(i, 1) = CnfgSnd67Prm.Snd6Table(2 * i + 1)
                Next
                ' order of senders for chart view
                For i = 0 To NmbrOfSenderinDevice - 1
                    ' CompareSender below receives SndTable together with slot 6, so this copy
                    ' must happen before that call.
                    SndTable(6, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                    SndTable(6, i, 1) = ModBusRam.SndUsr_Define(i, 1)
                Next
                ' Runs before the limit blocks below, which clamp against the trackbar Minimum and
                ' Maximum as they stand at that point.
                Call SetMaxValSndCntrl(6)
                Dim sdr As String
                'compare dictionary for sender data
                sdr = CompareSender(listOfSenderValuesDict, NmbrOfSenderinDevice, SndTable, 6, CmbBx_SndTyp_Snd7.SelectedIndex, allSenderTypeDict, allSenderDict)
                ' Must come after the sender-type combo is set, because CompareSender is given
                ' CmbBx_SndTyp_Snd7.SelectedIndex to choose the input-type text.
                CmbBx_InpTyp_Snd7.SelectedItem = sdr

                ' ChrToStr turns the stored name and alarm-text fields into strings for the masked
                ' text boxes.
                MskdTxtBx_SndName_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)
                MskdTxtBx_LowAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)

                ' A flag value of 1 checks its box, and any other value clears it. The limit
                ' blocks below are loaded only for checked boxes.
                If SndTypParseTyp.LoAlrm = 1 Then
                    ChckBx_LowAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd7.Checked = False
                End If
                If SndTypParseTyp.LoWarn = 1 Then
                    ChckBx_LowWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd7.Checked = False
                End If
                If SndTypParseTyp.HiAlrm = 1 Then
                    ChckBx_HighAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd7.Checked = False
                End If
                If SndTypParseTyp.HiWarn = 1 Then
                    ChckBx_HighWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd7.Checked = False
                End If
                ' Stored limits are raw tenths. A raw value of 235 sets the trackbar to 235 and
                ' the up-down to 23.5. A disabled limit is not read, so its controls keep their
                ' earlier values.
                Dim sndLimit As Decimal = 0
                Dim sndLimitScled As Short = 0

                If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
                    ' read low alarm val of snd7
                    sndLimitScled = CnfgSnd67Prm.Snd6LowAlrmLim

                    ' Clamping is needed because assigning a TrackBar.Value outside
                    ' Minimum..Maximum throws. That would jump to the Catch and leave the
                    ' remaining limits unloaded. With a Maximum of 1000, a stored 1200 shows as
                    ' 1000 and 100.0.
                    If (sndLimitScled > TrckBr_LowAlrm_Snd7.Maximum) Then
                        sndLimitScled = TrckBr_LowAlrm_Snd7.Maximum
                    End If
                    If (sndLimitScled < TrckBr_LowAlrm_Snd7.Minimum) Then
                        sndLimitScled = TrckBr_LowAlrm_Snd7.Minimum
                    End If
                    TrckBr_LowAlrm_Snd7.Value = sndLimitScled
                    ' Widening to Decimal makes the division by 10 exact, so 235 becomes exactly
                    ' 23.5.
                    sndLimit = sndLimitScled
                    NumUpDwn_LowAlrm_Snd7.Value = sndLimit / 10
                End If

                ' Same clamp-then-scale sequence for the low warning limit.
                If ChckBx_LowWarnEnb_Snd7.Checked = True Then
                    ' read low warn val of snd7
                    sndLimitScled = CnfgSnd67Prm.Snd6LowWarnLim

                    If (sndLimitScled > TrckBr_LowWarn_Snd7.Maximum) Then
                        sndLimitScled = TrckBr_LowWarn_Snd7.Maximum
                    End If
                    If (sndLimitScled < TrckBr_LowWarn_Snd7.Minimum) Then
                        sndLimitScled = TrckBr_LowWarn_Snd7.Minimum
                    End If
                    TrckBr_LowWarn_Snd7.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_LowWarn_Snd7.Value = sndLimit / 10
                End If

                ' Same sequence for the high alarm limit.
                If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
                    ' read high alarm val of snd7
                    sndLimitScled = CnfgSnd67Prm.Snd6HighAlrmLim

                    If (sndLimitScled > TrckBr_HighAlrm_Snd7.Maximum) Then
                        sndLimitScled = TrckBr_HighAlrm_Snd7.Maximum
                    End If
                    If (sndLimitScled < TrckBr_HighAlrm_Snd7.Minimum) Then
                        sndLimitScled = TrckBr_HighAlrm_Snd7.Minimum
                    End If
                    TrckBr_HighAlrm_Snd7.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_HighAlrm_Snd7.Value = sndLimit / 10
                End If
                ' Same sequence for the high warning limit.
                If ChckBx_HighWarnEnb_Snd7.Checked = True Then
                    ' read high warn val of snd7
                    sndLimitScled = CnfgSnd67Prm.Snd6HighWarnLim

                    If (sndLimitScled > TrckBr_HighWarn_Snd7.Maximum) Then
                        sndLimitScled = TrckBr_HighWarn_Snd7.Maximum
                    End If
                    If (sndLimitScled < TrckBr_HighWarn_Snd7.Minimum) Then
                        sndLimitScled = TrckBr_HighWarn_Snd7.Minimum
                    End If
                    TrckBr_HighWarn_Snd7.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_HighWarn_Snd7.Value = sndLimit / 10
                End If
            End If ' If DeviceType = 1 Then in SnD7 Tab
        Catch ex As Exception
            ' The message is prefixed with the method name so a failure can be traced to this
            ' page.
            MsgBox("SetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of SetPageSnd7Config for the eighth page: it reads the Snd7* fields and uses slot 7
    ''' of SndTable.
    ''' </summary>
    Private Sub SetPageSnd8Config()
        Try

            If (DeviceType = 1) Then
                ' Page Config Snd8
                Dim SndUsrParamTyp As UShort
                Dim SndTypParseTyp As SndTypDataPars

                SndUsrParamTyp = CnfgSnd67Prm.Snd7TypParam
                SndTypParseTyp = ParseSndData(SndUsrParamTyp)

                ' Page Snd8
                Call SetCmbBxIndex(CmbBx_SndTyp_Snd8, SndTypParseTyp.SndTyp)
                Call SetCmbBxIndex(CmbBx_AlrmTyp_Snd8, SndTypParseTyp.AlarmLvl)
                Call SetCmbBxIndex(CmbBx_AlrmHndl_Snd8, SndTypParseTyp.AlarmHnd)
                Call SetCmbBxIndex(CmbBx_OpnAlrm_Snd8, SndTypParseTyp.AlarmOpn)

                ' Overwrites the same ModBusRam.SndUsr_Define rows that SetPageSnd7Config fills,
                ' so they keep whichever table was loaded last. Each page's own copy survives in
                ' its SndTable slot.
                For i = 0 To NmbrOfSenderinDevice - 1
                    ModBusRam.SndUsr_Define(i, 0) = CnfgSnd67Prm.Snd7Table(2 * i)
                    ModBusRam.SndUsr_Define(i, 1) = CnfgSnd67Prm.Snd7Table(2 * i + 1)
                Next

                ' order of senders for chart view
                For i = 0 To NmbrOfSenderinDevice - 1
                    ' CompareSender below reads slot 7, so this copy has to come first.
                    SndTable(7, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                    SndTable(7, i, 1) = ModBusRam.SndUsr_Define(i, 1)
                Next
                Call SetMaxValSndCntrl(7)
                Dim sdr As String
                'compare dictionary for sender data
                sdr = CompareSender(listOfSenderValuesDict, NmbrOfSenderinDevice, SndTable, 7, CmbBx_SndTyp_Snd8.SelectedIndex, allSenderTypeDict, allSenderDict)
                ' Depends on CmbBx_SndTyp_Snd8 having been set from the parsed type word above.
                CmbBx_InpTyp_Snd8.SelectedItem = sdr

                MskdTxtBx_SndName_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7NameStr)
                MskdTxtBx_LowAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7HighAlrmStr)

                If SndTypParseTyp.LoAlrm = 1 Then
                    ChckBx_LowAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd8.Checked = False
                End If
                If SndTypParseTyp.LoWarn = 1 Then
                    ChckBx_LowWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd8.Checked = False
                End If
                If SndTypParseTyp.HiAlrm = 1 Then
                    ChckBx_HighAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd8.Checked = False
                End If
                If SndTypParseTyp.HiWarn = 1 Then
                    ChckBx_HighWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd8.Checked = False
                End If
                Dim sndLimit As Decimal = 0
                Dim sndLimitScled As Short = 0

                ' Clamping to the trackbar range keeps the Value assignment from throwing. The raw
                ' tenths are divided by 10 for the up-down.
                If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
                    ' read low alarm val of snd8
                    sndLimitScled = CnfgSnd67Prm.Snd7LowAlrmLim

                    If sndLimitScled > TrckBr_LowAlrm_Snd8.Maximum Then
                        sndLimitScled = TrckBr_LowAlrm_Snd8.Maximum
                    End If
                    If sndLimitScled < TrckBr_LowAlrm_Snd8.Minimum Then
                        sndLimitScled = TrckBr_LowAlrm_Snd8.Minimum
                    End If
                    TrckBr_LowAlrm_Snd8.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_LowAlrm_Snd8.Value = sndLimit / 10
                End If

                If ChckBx_LowWarnEnb_Snd8.Checked = True Then
                    ' read low warn val of snd8
                    sndLimitScled = CnfgSnd67Prm.Snd7LowWarnLim

                    If sndLimitScled > TrckBr_LowWarn_Snd8.Maximum Then
                        sndLimitScled = TrckBr_LowWarn_Snd8.Maximum
                    End If
                    If sndLimitScled < TrckBr_LowWarn_Snd8.Minimum Then
                        sndLimitScled = TrckBr_LowWarn_Snd8.Minimum
                    End If
                    TrckBr_LowWarn_Snd8.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_LowWarn_Snd8.Value = sndLimit / 10
                End If

                If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
                    ' read high alarm val of snd8
                    sndLimitScled = CnfgSnd67Prm.Snd7HighAlrmLim

                    If sndLimitScled > TrckBr_HighAlrm_Snd8.Maximum Then
                        sndLimitScled = TrckBr_HighAlrm_Snd8.Maximum
                    End If
                    If sndLimitScled < TrckBr_HighAlrm_Snd8.Minimum Then
                        sndLimitScled = TrckBr_HighAlrm_Snd8.Minimum
                    End If
                    TrckBr_HighAlrm_Snd8.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_HighAlrm_Snd8.Value = sndLimit / 10
                End If
                If ChckBx_HighWarnEnb_Snd8.Checked = True Then
                    ' read high warn val of snd8
                    sndLimitScled = CnfgSnd67Prm.Snd7HighWarnLim

                    If sndLimitScled > TrckBr_HighWarn_Snd8.Maximum Then
                        sndLimitScled = TrckBr_HighWarn_Snd8.Maximum
                    End If
                    If sndLimitScled < TrckBr_HighWarn_Snd8.Minimum Then
                        sndLimitScled = TrckBr_HighWarn_Snd8.Minimum
                    End If
                    TrckBr_HighWarn_Snd8.Value = sndLimitScled
                    sndLimit = sndLimitScled
                    NumUpDwn_HighWarn_Snd8.Value = sndLimit / 10
                End If
            End If ' If DeviceType = 1 Then in SnD8 Tab
        Catch ex As Exception
            MsgBox("SetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the unit labels and the four converted limit labels for page 1, using sender type
    ''' index 0 from objSenderChart_Glb. It reads the NumericUpDown values, which are already in
    ''' display units.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        ' SndTypIx(0) to SndTypIx(7) belong to pages 1 to 8, in the same order as the SndTable
        ' slots.
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(0)
        ' SetUnitLblStr is called once per label. Element 0 of its result goes to the first unit
        ' label and element 1 to the second.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(idx)(1)

        ' CnvrtUnitToUnitStr formats each up-down value for the sender type index. A label
        ' therefore changes only when this method is called again after the value or type changes.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, idx)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, idx)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, idx)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, idx)
    End Sub
    ''' <summary>
    ''' Rfrsh_Snd2_ValLbl to Rfrsh_Snd8_ValLbl repeat the page 1 logic for pages 2 to 8, with
    ''' SndTypIx indexes 1 to 7.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(1)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, idx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, idx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, idx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, idx)
    End Sub
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(2)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, idx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, idx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, idx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, idx)
    End Sub
    Private Sub Rfrsh_Snd4_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(3)
        Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd4.Value, idx)
        Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd4.Value, idx)
        Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd4.Value, idx)
        Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd4.Value, idx)
    End Sub
    Private Sub Rfrsh_Snd5_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(4)
        Lbl_AlrmUnit1_Snd5.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd5.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd5.Value, idx)
        Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd5.Value, idx)
        Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd5.Value, idx)
        Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd5.Value, idx)
    End Sub
    Private Sub Rfrsh_Snd6_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(5)
        Lbl_AlrmUnit1_Snd6.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd6.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd6.Value, idx)
        Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd6.Value, idx)
        Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd6.Value, idx)
        Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd6.Value, idx)
    End Sub
    Private Sub Rfrsh_Snd7_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(6)
        Lbl_AlrmUnit1_Snd7.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd7.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd7.Value, idx)
        Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd7.Value, idx)
        Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd7.Value, idx)
        Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd7.Value, idx)
    End Sub
    ''' <summary>
    ''' The eighth page uses the last type index, 7.
    ''' </summary>
    Private Sub Rfrsh_Snd8_ValLbl()
        Dim idx As Int32 = objSenderChart_Glb.SndTypIx(7)
        Lbl_AlrmUnit1_Snd8.Text = SetUnitLblStr(idx)(0)
        Lbl_AlrmUnit2_Snd8.Text = SetUnitLblStr(idx)(1)

        Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd8.Value, idx)
        Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd8.Value, idx)
        Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd8.Value, idx)
        Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd8.Value, idx)
    End Sub
#End Region

#Region "Event Page "

    ''' <summary>
    ''' Records a request in shared fields and does not talk to the device here. When AllEvntEnb is
    ''' False, the click is ignored without any message.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Scd_Evnt_Read.Click
        If AllEvntEnb Then
            RequestType = 7                              ' read SxModbus_Event_Read
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Delegates all event reading to GetAllEvents.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    ''' <summary>
    ''' Asks the user for a target file and writes the event grid as CSV or text. On success it
    ''' remembers the chosen folder for the next save.
    ''' </summary>
    Private Sub EventWriteToFile()
        Dim Savedialog As SaveFileDialog
        Try
            Savedialog = New SaveFileDialog
            Dim EventListData(DtGrdVw_Event.ColumnCount) As String
            With Savedialog
                .Title = languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                ' Opens in the folder of the last successful save.
                .InitialDirectory = EvntRcrdPathStr   ' IniFilePathStr
                ' This single timestamp feeds both the file name and the date and time header
                ' lines written by EventListSaveToCSV, so they always agree. A save at 14:07:09
                ' from slave address 7 gives a name containing "_ID007_" and ending in "_140709".
                FileSaveTime = Now()
                .FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' FilterIndex is 1-based. A value of 1 is the CSV filter, and anything else is
                    ' treated as text.
                    If .FilterIndex = 1 Then
                        If EventListSaveToCSV(.FileName, DtGrdVw_Event) Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                            Dim FileInf As New FileInfo(.FileName)
                            ' The folder is stored only after a successful write, so a failed save
                            ' does not move the default folder.
                            EvntRcrdPathStr = FileInf.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        If EventListSaveToText(.FileName, DtGrdVw_Event) Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))
                            Dim FileInf As New FileInfo(.FileName)
                            EvntRcrdPathStr = FileInf.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    End If
                End If
                ' Disposes the dialog on the normal path. The Catch disposes it when an exception
                ' occurs before this line.
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Savedialog stays Nothing if creating the dialog itself failed.
            If Savedialog IsNot Nothing Then Savedialog.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same request pattern as the read button, but with request type 8. It is also ignored when
    ''' AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If AllEvntEnb Then
            RequestType = 8                              ' read SxModbus_Event_Write
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid as semicolon-separated fields, each quoted and each followed by a separator.
    ''' The file holds four header lines, a blank line and the column headers, then the data rows,
    ''' with the headers repeated after every 25 rows. Returns False after showing a message if the
    ''' file cannot be written.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim EventPrint As String = ""
        Dim ColTxt As String = ""
        Dim ColHdr As String = ""
        Dim DataStr As String = ""
        Dim DetailStr As String = ""

        ' seperate the csv data 
        Dim Sprtr As String = ";"

        Dim ColCnt As Integer
        ' Sets how many data rows go between repeated header blocks.
        Const MaxRowCount As Integer = 25

        Dim fileNew As StreamWriter = Nothing
        Try
            ' The file is opened for overwriting, so choosing an existing file replaces its content.
            fileNew = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' Export Devicetype   
            EventPrint = "" & ControlChars.Quote & "Device Type : " & ControlChars.Quote & Sprtr & ControlChars.Quote & DeviceTypNm(DeviceType) & ControlChars.Quote & Sprtr
            ' Every line ends with a trailing ";" because each field appends the separator.
            fileNew.WriteLine(EventPrint)

            ' Export Device Slave ID
            EventPrint = "" & ControlChars.Quote & "Device Address : " & ControlChars.Quote & Sprtr & ControlChars.Quote & MBSlvAddrVar.ToString & ControlChars.Quote & Sprtr
            fileNew.WriteLine(EventPrint)

            ' export save  date 
            EventPrint = "" & ControlChars.Quote & "File Save Date : " & ControlChars.Quote & Sprtr & ControlChars.Quote & String.Format("{0:dd.MM.yy}", FileSaveTime) & ControlChars.Quote & Sprtr
            ' Uses FileSaveTime as set by EventWriteToFile. A direct call writes whatever time
            ' that field last held.
            fileNew.WriteLine(EventPrint)

            ' export save  time 
            EventPrint = "" & ControlChars.Quote & "File Save Time : " & ControlChars.Quote & Sprtr & ControlChars.Quote & String.Format("{0:HH.mm.ss}", FileSaveTime) & ControlChars.Quote & Sprtr
            fileNew.WriteLine(EventPrint)

            fileNew.WriteLine()

            EventPrint = ""
            ' The header row is built once and reused for every repeat below.
            For ColCnt = 0 To Dgv.Columns.Count - 1
                ColHdr = ColHdr & ControlChars.Quote & String.Format("{0}", Dgv.Columns(ColCnt).HeaderText) & ControlChars.Quote & Sprtr
            Next

            fileNew.WriteLine(ColHdr)

            Dim nr As Integer = 0

            Dim AnzahlZeilen As Integer
            Dim zeilenNr As Integer

            ' The last index is RowCount - 2, so the final grid row is never written. A
            ' DataGridView that allows adding rows keeps its empty new-row there. With 0 or 1 rows
            ' the loop does not run, and only the headers are written.
            AnzahlZeilen = Dgv.RowCount - 2

            For zeilenNr = 0 To AnzahlZeilen
                DataStr = ""
                For spaltenNr = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message box and adds no field, so its row ends up one
                        ' field short.
                        EventPrint = Convert.ToString(Dgv.Rows(zeilenNr).Cells(spaltenNr).Value)

                        ColTxt = EventPrint
                        ' Replaces each CRLF with one space so a multi-line cell stays on a single
                        ' CSV line. For "AB" CRLF "C", InStr gives 3, which yields "AB" plus " "
                        ' plus "C". A lone CR or LF is left unchanged.
                        Do While ColTxt.Contains(vbCrLf)
                            nr = InStr(ColTxt, vbCrLf)
                            ColTxt = ColTxt.Substring(0, nr - 1) & " " & ColTxt.Substring(nr + 1, ColTxt.Length - nr - 1)
                        Loop

                        DataStr = DataStr & ControlChars.Quote & String.Format("{0}", ColTxt) & ControlChars.Quote & Sprtr
                    Catch Err As Exception
                        MsgBox(Err.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next

                fileNew.WriteLine(DataStr)

                ' Print actual heading every 25 rows per page
                If ((zeilenNr + 1) Mod MaxRowCount = 0) Then
                    ' Because the test uses zeilenNr + 1, the first repeat follows row index 24,
                    ' the next follows index 49, and so on.
                    fileNew.WriteLine()
                    fileNew.WriteLine(ColHdr)
                End If

            Next

            ' Closing the writer flushes buffered text to disk.
            fileNew.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            ' Closing on failure releases the file, but the lines already written stay in it.
            If fileNew IsNot Nothing Then fileNew.Close()
            Return False
        End Try
        ' Only reached when every write and the Close have succeeded.
        Return True
    End Function

#End Region

End Class
End Namespace
