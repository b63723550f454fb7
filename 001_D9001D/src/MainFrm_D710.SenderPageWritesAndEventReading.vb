' Fills the Snd7 and Snd8 sender configuration pages from stored sender parameters, refreshes the
' unit and value labels of the eight sender alarm pages, and handles the event list buttons and
' export. Both SetPage methods take the same path. ParseSndData splits a packed type word into
' combo box choices and alarm enable flags. The 16 table pairs pass through
' ModBusRam.SndUsr_Define into the shared SndTable, and enabled limits are clamped to the sliders
' and shown divided by ten. The event buttons only raise request flags, while EventWriteToFile
' stamps FileSaveTime, which the CSV writer reads back for its header.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Resources

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.IO

Imports System
Imports System.Runtime.InteropServices
Imports System.Type
Imports System.Runtime.InteropServices.Marshal
Imports System.Text

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Page4 Function"

#Region "Setup Config Tables Pages"

    ''' <summary>
    ''' Loads the Snd7 page from the Snd6 fields of CnfgSnd67Prm and from SndTable slot 6, so the
    ''' page number is one above the zero-based sender slot. Steps run in a fixed order: combo
    ''' boxes, then the table, then the input type lookup, then text, then the enable boxes, and
    ''' only then the limits.
    ''' </summary>
    Private Sub SetPageSnd7Config()
        Dim SenderData As SndTypDataPars
        Dim SenderParam As UInt16

        Dim UsrIx As Integer

        Dim TempStr As String
        Dim TempDec As Decimal
        Dim TempInt As Int16

        Try
            ' For any other DeviceType nothing is touched, and the page keeps whatever it showed
            ' before.
            If (DeviceType = 1) Then           'no AO13

                SenderParam = CnfgSnd67Prm.Snd6TypParam
                ' One UInt16 carries the sender type, alarm level, handling, open alarm and the
                ' four enable bits; ParseSndData returns them as separate fields.
                SenderData = ParseSndData(SenderParam)

                SetCmbBxIndex(CmbBx_SndTyp_Snd7, SenderData.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd7, SenderData.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd7, SenderData.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd7, SenderData.AlarmOpn)

                ' The stored table interleaves the two values of each of the 16 points, so point i
                ' reads elements 2*i and 2*i+1; for example, point 3 reads elements 6 and 7.
                For UsrIx = 0 To 15
                    ModBusRam.SndUsr_Define(UsrIx, 0) = CnfgSnd67Prm.Snd6Table(2 * UsrIx)
                    ModBusRam.SndUsr_Define(UsrIx, 1) = CnfgSnd67Prm.Snd6Table(2 * UsrIx + 1)
                Next

                ' Copies the same 16 pairs into slot 6 of the shared SndTable, which later code
                ' reads through CompareSender and SetMaxValSndCntrl.
                For UsrIx = 0 To 15
                    SndTable(6, UsrIx, 0) = ModBusRam.SndUsr_Define(UsrIx, 0)
                    SndTable(6, UsrIx, 1) = ModBusRam.SndUsr_Define(UsrIx, 1)
                Next

                ' Runs only after slot 6 of SndTable is filled, and before the limits below are
                ' clamped against the slider ranges.
                Call SetMaxValSndCntrl(6)

                ' Depends on CmbBx_SndTyp_Snd7 having been set a few lines above, because its
                ' SelectedIndex is passed in together with the 16-point table of slot 6.
                TempStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 6, CmbBx_SndTyp_Snd7.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd7.SelectedItem = TempStr

                MskdTxtBx_SndName_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)
                MskdTxtBx_LowAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)

                ' The enable boxes must be set before the limits, since each limit is loaded only
                ' when its box is checked.
                If (SenderData.LoAlrm = 1) Then
                    ChckBx_LowAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd7.Checked = False
                End If
                If (SenderData.LoWarn = 1) Then
                    ChckBx_LowWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd7.Checked = False
                End If
                If (SenderData.HiAlrm = 1) Then
                    ChckBx_HighAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd7.Checked = False
                End If
                If (SenderData.HiWarn = 1) Then
                    ChckBx_HighWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd7.Checked = False
                End If

                TempDec = 0

                ' TempInt is shared by the four limit blocks, and each block overwrites it before
                ' use.
                TempInt = 0
                ' An unchecked limit leaves its slider and up-down control at their previous
                ' values.
                If (ChckBx_LowAlrmEnb_Snd7.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd6LowAlrmLim
                    If (TempInt > TrckBr_LowAlrm_Snd7.Maximum) Then     'limit values to slider capabilities
                        TempInt = CShort(TrckBr_LowAlrm_Snd7.Maximum)
                    End If
                    If (TempInt < TrckBr_LowAlrm_Snd7.Minimum) Then
                        TempInt = CShort(TrckBr_LowAlrm_Snd7.Minimum)
                    End If
                    ' Clamping first matters because a TrackBar throws when given a value outside
                    ' Minimum..Maximum, and the catch below would end the fill at that point.
                    TrckBr_LowAlrm_Snd7.Value = CInt(TempInt)
                    TempDec = CDec(TempInt)

                    ' Limits are stored in tenths, so a stored 235 is shown as 23.5. An up-down
                    ' control with a narrower range than the slider would throw here and land in
                    ' the catch.
                    NumUpDwn_LowAlrm_Snd7.Value = CDec(TempDec / 10)
                End If

                If (ChckBx_LowWarnEnb_Snd7.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd6LowWarnLim
                    If (TempInt > TrckBr_LowWarn_Snd7.Maximum) Then     'limit values to slider capabilities
                        TempInt = CShort(TrckBr_LowWarn_Snd7.Maximum)
                    End If
                    If (TempInt < TrckBr_LowWarn_Snd7.Minimum) Then
                        TempInt = CShort(TrckBr_LowWarn_Snd7.Minimum)
                    End If
                    TrckBr_LowWarn_Snd7.Value = CInt(TempInt)
                    TempDec = CDec(TempInt)

                    NumUpDwn_LowWarn_Snd7.Value = CDec(TempDec / 10)
                End If

                If (ChckBx_HighAlrmEnb_Snd7.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd6HighAlrmLim
                    If (TempInt > TrckBr_HighAlrm_Snd7.Maximum) Then     'limit values to slider capabilities
                        TempInt = CShort(TrckBr_HighAlrm_Snd7.Maximum)
                    End If
                    If (TempInt < TrckBr_HighAlrm_Snd7.Minimum) Then
                        TempInt = CShort(TrckBr_HighAlrm_Snd7.Minimum)
                    End If
                    TrckBr_HighAlrm_Snd7.Value = CInt(TempInt)
                    TempDec = CDec(TempInt)

                    NumUpDwn_HighAlrm_Snd7.Value = CDec(TempDec / 10)
                End If

                If (ChckBx_HighWarnEnb_Snd7.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd6HighWarnLim
                    If (TempInt > TrckBr_HighWarn_Snd7.Maximum) Then     'limit values to slider capabilities
                        TempInt = CShort(TrckBr_HighWarn_Snd7.Maximum)
                    End If
                    If (TempInt < TrckBr_HighWarn_Snd7.Minimum) Then
                        TempInt = CShort(TrckBr_HighWarn_Snd7.Minimum)
                    End If
                    TrckBr_HighWarn_Snd7.Value = TempInt
                    TempDec = CDec(TempInt)

                    NumUpDwn_HighWarn_Snd7.Value = CDec(TempDec / 10)
                End If

            End If

        Catch ex As Exception
            ' Any exception ends the fill with a message. Controls set before the failure keep
            ' their new values.
            If (True) Then
                MsgBox("SetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors SetPageSnd7Config, but reads the Snd7 fields of CnfgSnd67Prm, uses SndTable slot 7
    ''' and fills the Snd8 controls.
    ''' </summary>
    Private Sub SetPageSnd8Config()
        Dim SenderData As SndTypDataPars
        Dim SenderParam As UInt16

        Dim UsrIx As Integer

        Dim TempStr As String
        Dim TempDec As Decimal
        Dim TempInt As Int16

        Try
            If (DeviceType = 1) Then           'no AO13

                ' Snd7TypParam feeds the Snd8 page, following the same one-slot offset as above.
                SenderParam = CnfgSnd67Prm.Snd7TypParam
                SenderData = ParseSndData(SenderParam)

                SetCmbBxIndex(CmbBx_SndTyp_Snd8, SenderData.SndTyp)
                SetCmbBxIndex(CmbBx_AlrmTyp_Snd8, SenderData.AlarmLvl)
                SetCmbBxIndex(CmbBx_AlrmHndl_Snd8, SenderData.AlarmHnd)
                SetCmbBxIndex(CmbBx_OpnAlrm_Snd8, SenderData.AlarmOpn)

                For UsrIx = 0 To 15
                    ModBusRam.SndUsr_Define(UsrIx, 0) = CnfgSnd67Prm.Snd7Table(2 * UsrIx)
                    ModBusRam.SndUsr_Define(UsrIx, 1) = CnfgSnd67Prm.Snd7Table(2 * UsrIx + 1)
                Next

                For UsrIx = 0 To 15
                    SndTable(7, UsrIx, 0) = ModBusRam.SndUsr_Define(UsrIx, 0)
                    SndTable(7, UsrIx, 1) = ModBusRam.SndUsr_Define(UsrIx, 1)
                Next

                ' As on the Snd7 page, this runs after slot 7 of SndTable is filled and before the
                ' limits are clamped.
                Call SetMaxValSndCntrl(7)

                TempStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 7, CmbBx_SndTyp_Snd8.SelectedIndex, allSenderTypeDict, allSenderDict)
                CmbBx_InpTyp_Snd8.SelectedItem = TempStr

                MskdTxtBx_SndName_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7NameStr)
                MskdTxtBx_LowAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7HighAlrmStr)

                If (SenderData.LoAlrm = 1) Then
                    ChckBx_LowAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd8.Checked = False
                End If
                If (SenderData.LoWarn = 1) Then
                    ChckBx_LowWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd8.Checked = False
                End If
                If (SenderData.HiAlrm = 1) Then
                    ChckBx_HighAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd8.Checked = False
                End If
                If (SenderData.HiWarn = 1) Then
                    ChckBx_HighWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd8.Checked = False
                End If

                TempDec = 0

                TempInt = 0
                ' The same clamp-then-divide-by-ten steps follow for each of the four limits.
                If (ChckBx_LowAlrmEnb_Snd8.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd7LowAlrmLim
                    If (TempInt > TrckBr_LowAlrm_Snd8.Maximum) Then     'limit values to slider capabilities
                        TempInt = CShort(TrckBr_LowAlrm_Snd8.Maximum)
                    End If
                    If (TempInt < TrckBr_LowAlrm_Snd8.Minimum) Then
                        TempInt = CShort(TrckBr_LowAlrm_Snd8.Minimum)
                    End If
                    TrckBr_LowAlrm_Snd8.Value = CInt(TempInt)
                    TempDec = CDec(TempInt)

                    NumUpDwn_LowAlrm_Snd8.Value = CDec(TempDec / 10)
                End If

                If (ChckBx_LowWarnEnb_Snd8.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd7LowWarnLim
                    If (TempInt > TrckBr_LowWarn_Snd8.Maximum) Then     'limit values to slider capabilities
                        TempInt = CShort(TrckBr_LowWarn_Snd8.Maximum)
                    End If
                    If (TempInt < TrckBr_LowWarn_Snd8.Minimum) Then
                        TempInt = CShort(TrckBr_LowWarn_Snd8.Minimum)
                    End If
                    TrckBr_LowWarn_Snd8.Value = CInt(TempInt)
                    TempDec = CDec(TempInt)

                    NumUpDwn_LowWarn_Snd8.Value = CDec(TempDec / 10)
                End If

                If (ChckBx_HighAlrmEnb_Snd8.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd7HighAlrmLim
                    If (TempInt > TrckBr_HighAlrm_Snd8.Maximum) Then    'limit values to slider capabilities
                        TempInt = CShort(TrckBr_HighAlrm_Snd8.Maximum)
                    End If
                    If (TempInt < TrckBr_HighAlrm_Snd8.Minimum) Then
                        TempInt = CShort(TrckBr_HighAlrm_Snd8.Minimum)
                    End If
                    TrckBr_HighAlrm_Snd8.Value = CInt(TempInt)
                    TempDec = CDec(TempInt)

                    NumUpDwn_HighAlrm_Snd8.Value = CDec(TempDec / 10)
                End If

                If (ChckBx_HighWarnEnb_Snd8.Checked = True) Then
                    TempInt = CnfgSnd67Prm.Snd7HighWarnLim
                    If (TempInt > TrckBr_HighWarn_Snd8.Maximum) Then    'limit values to slider capabilities
                        TempInt = CShort(TrckBr_HighWarn_Snd8.Maximum)
                    End If
                    If (TempInt < TrckBr_HighWarn_Snd8.Minimum) Then
                        TempInt = CShort(TrckBr_HighWarn_Snd8.Minimum)
                    End If
                    TrckBr_HighWarn_Snd8.Value = TempInt
                    TempDec = CDec(TempInt)

                    NumUpDwn_HighWarn_Snd8.Value = CDec(TempDec / 10)
                End If

            End If

        Catch ex As Exception
            ' Errors here are reported in the same way.
            If (True) Then
                MsgBox("SetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Redraws the Snd1 alarm labels from the current up-down values. SndTypIx(0) selects the
    ''' sender type, and that type drives both the unit text and the converted values.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim TypeIx As Integer

        ' Uses the chart object's type index rather than the combo box, so the labels follow
        ' whatever that object currently holds.
        TypeIx = objSenderChart_Glb.SndTypIx(0)

        ' SetUnitLblStr returns an indexable result: element 0 goes to the first unit label and
        ' element 1 to the second. It is called once for each.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(TypeIx)(1)

        ' Each of the four labels shows its up-down value run through CnvrtUnitToUnitStr for this
        ' type.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), TypeIx)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), TypeIx)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 1 of SndTypIx and the Snd2 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd2.Value), TypeIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd2.Value), TypeIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd2.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd2.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 2 and the Snd3 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd3.Value), TypeIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd3.Value), TypeIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd3.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd3.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 3 and the Snd4 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd4_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(3)

        Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd4.Value), TypeIx)
        Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd4.Value), TypeIx)
        Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd4.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd4.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 4 and the Snd5 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd5_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(4)

        Lbl_AlrmUnit1_Snd5.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd5.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd5.Value), TypeIx)
        Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd5.Value), TypeIx)
        Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd5.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd5.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 5 and the Snd6 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd6_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(5)

        Lbl_AlrmUnit1_Snd6.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd6.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd6.Value), TypeIx)
        Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd6.Value), TypeIx)
        Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd6.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd6.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 6 and the Snd7 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd7_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(6)

        Lbl_AlrmUnit1_Snd7.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd7.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd7.Value), TypeIx)
        Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd7.Value), TypeIx)
        Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd7.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd7.Value), TypeIx)
    End Sub
    ''' <summary>
    ''' Same steps as for Snd1, with slot 7 and the Snd8 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd8_ValLbl()
        Dim TypeIx As Integer

        TypeIx = objSenderChart_Glb.SndTypIx(7)

        Lbl_AlrmUnit1_Snd8.Text = SetUnitLblStr(TypeIx)(0)
        Lbl_AlrmUnit2_Snd8.Text = SetUnitLblStr(TypeIx)(1)

        Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd8.Value), TypeIx)
        Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd8.Value), TypeIx)
        Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd8.Value), TypeIx)
        Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd8.Value), TypeIx)
    End Sub
#End Region 'Page4 Function

#Region "Events"

    ''' <summary>
    ''' The click sends nothing itself. It sets request type 7 together with the pending and
    ''' fast-response flags for the request handling code to act on, and does nothing while
    ''' AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Read.Click

        If (AllEvntEnb = True) Then
            RequestType = 7
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' A thin wrapper, so callers start an event read through one name.
    ''' </summary>
    Private Sub EventRead()

        Call GetAllEvents()

    End Sub

    ''' <summary>
    ''' Asks for a target file and writes the event grid to it as CSV or text. On success, the
    ''' chosen folder is kept in EvntRcrdPathStr and My.Settings for the next dialog.
    ''' </summary>
    Private Sub EventWriteToFile()
        Dim FileInfoObj As FileInfo

        Try
            Dim SvFlDlg As SaveFileDialog = New SaveFileDialog()
            Dim DtGridVwStr(DtGrdVw_Event.ColumnCount) As String

            With SvFlDlg
                SvFlDlg.Title = languageDict("EventsSaveToFile")
                SvFlDlg.AddExtension = True
                SvFlDlg.Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                SvFlDlg.FilterIndex = 1
                SvFlDlg.RestoreDirectory = True
                SvFlDlg.InitialDirectory = EvntRcrdPathStr
                ' FileSaveTime is set before the name is built, and the CSV header reads it later,
                ' so the header date and time match the file name.
                FileSaveTime = Now
                ' The address is padded to three digits and the time uses ddMMyy_HHmmss, so
                ' address 5 gives a name such as EventRecord_<type>_ID005_<ddMMyy>_<HHmmss>.
                SvFlDlg.FileName = "EventRecord_" & DeviceTypNm(DeviceType) & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                Dim bl As Boolean
                ' Cancelling the dialog writes nothing and leaves the remembered folder unchanged.
                If SvFlDlg.ShowDialog() = DialogResult.OK Then

                    ' Filter index 1 is the CSV entry of the filter string, and any other index
                    ' takes the text writer.
                    If SvFlDlg.FilterIndex = 1 Then
                        bl = EventListSaveToCSV(SvFlDlg.FileName, DtGrdVw_Event)
                        If bl Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' Only the folder part of the chosen path is kept, and only after a
                            ' writer reports success.
                            FileInfoObj = New FileInfo(SvFlDlg.FileName)
                            EvntRcrdPathStr = FileInfoObj.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    Else
                        bl = EventListSaveToText(SvFlDlg.FileName, DtGrdVw_Event)
                        If bl Then
                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            FileInfoObj = New FileInfo(SvFlDlg.FileName)
                            EvntRcrdPathStr = FileInfoObj.DirectoryName
                            My.Settings.EvntRcrdPath = EvntRcrdPathStr
                        End If
                    End If

                End If
                SvFlDlg.Dispose()
            End With
        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("EventWriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Works like the read button but sets request type 8, and it also does nothing while
    ''' AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scd_Evnt_Write.Click
        If (AllEvntEnb = True) Then
            RequestType = 8
            RequestPending = True
            FastRqstRspns = True
        End If


    End Sub


#End Region

    '##################################################################################################################
    '##################################################################################################################
    'EventList files
#Region "Event List Files"


    ''' <summary>
    ''' Writes the grid as semicolon-separated text with every field in double quotes and a
    ''' separator after the last field. Returns True when the file was written, and False after
    ''' showing a message when opening or writing fails.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean
        Dim ClmnPos As Integer
        Dim RowPos As Integer
        Dim RowCounter As Integer
        Dim LineString As String
        Dim ColumnString As String

        Dim Line As String
        Dim tempstring As String

        Dim FrstClmnStr As String
        Dim CellValString As String

        Dim objSw As System.IO.StreamWriter = Nothing
        Dim Sep As String

        Try
            FrstClmnStr = ""
            CellValString = ""
            Line = ""

            LineString = ""
            ColumnString = ""

            ' The same separator ends every line, including the header lines, so each line carries
            ' one trailing empty field.
            Sep = ";"

            ' The second argument False opens the file for overwriting. Choosing an existing file
            ' replaces its old content.
            objSw = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)
            'header
            FrstClmnStr = Chr(34) & "Device Type : " & Chr(34) & Sep & Chr(34) & DeviceTypNm(DeviceType) & Chr(34) & Sep
            ' Four key/value header lines come first (device type, address, date, time), then a
            ' blank line, then the column header line.
            objSw.WriteLine(FrstClmnStr)

            FrstClmnStr = Chr(34) & "Device Address : " & Chr(34) & Sep & Chr(34) & MBSlvAddrVar.ToString & Chr(34) & Sep
            objSw.WriteLine(FrstClmnStr)

            FrstClmnStr = Chr(34) & "File Save Date : " & Chr(34) & Sep & Chr(34) & String.Format("{0:dd.MM.yy}", FileSaveTime) & Chr(34) & Sep
            objSw.WriteLine(FrstClmnStr)
            FrstClmnStr = Chr(34) & "File Save Time : " & Chr(34) & Sep & Chr(34) & String.Format("{0:HH.mm.ss}", FileSaveTime) & Chr(34) & Sep
            objSw.WriteLine(FrstClmnStr)
            objSw.WriteLine()

            FrstClmnStr = ""
            ' Line is built once here and reused, because the column header is repeated through
            ' the file.
            For ClmnPos = 0 To Dgv.Columns.Count - 1
                Line = Line & Chr(34) & String.Format("{0}", Dgv.Columns(ClmnPos).HeaderText) & Chr(34) & Sep
            Next
            objSw.WriteLine(Line)


            RowCounter = 0
            ' Stops at RowCount - 2, so the last row of the grid is never written.
            For RowPos = 0 To Dgv.RowCount - 2
                LineString = ""
                For ClmnPos = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message box, and the field is left out, so later fields on
                        ' that line move one column left.
                        CellValString = Convert.ToString(Dgv.Rows(RowPos).Cells(ClmnPos).Value)
                        tempstring = CellValString

                        'replace crlf in text
                        While (tempstring.Contains(vbCrLf))
                            ' RowCounter is used here as a scratch position, not as a count. InStr
                            ' gives the 1-based index of the CR in a CR LF pair.
                            RowCounter = InStr(tempstring, vbCrLf)
                            ' For "ab" CR LF "cd" (length 6), the position is 3, so Substring(0,
                            ' 2) gives "ab" and Substring(4, 2) gives "cd", producing "ab cd". A
                            ' lone CR or LF is not matched and stays in the text.
                            tempstring = tempstring.Substring(0, RowCounter - 1) & " " & tempstring.Substring(RowCounter + 1, tempstring.Length - RowCounter - 1)
                        End While

                        LineString = LineString & Chr(34) & String.Format("{0}", tempstring) & Chr(34) & Sep
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                ' Each grid row gives exactly one output line, even when some of its cells failed.
                objSw.WriteLine(LineString)

                ' After every 25th data row (RowPos 24, 49, …) a blank line and the column header
                ' are written again.
                If (((RowPos + 1) Mod 25) = 0) Then
                    objSw.WriteLine()
                    objSw.WriteLine(Line)
                End If
            Next

            ' Closing here flushes the buffered writer. Without it, the tail of the file could be
            ' missing.
            objSw.Close()

        Catch ex As Exception
            ' The writer may still be Nothing if the constructor itself failed, for example on a
            ' locked or invalid path.
            If objSw IsNot Nothing Then objSw.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))
            Return False
        End Try
        Return True
    End Function
#End Region


End Class

End Namespace
