' Fills the sender 7 and sender 8 configuration pages from stored sender parameters, refreshes the
' threshold labels of all eight sender pages, and exports the event grid to a file. Each page fill
' reads one packed word and 32 table entries for its sender. It stages the entries in
' ModBusRam.SndUsr_Define and copies them into the shared SndTable, and only then derives counter
' limits and the input type from that table. The label refresh reads the four NumericUpDown
' thresholds back, so it shows whatever the page fill or the user last left there. The event read
' and write buttons only set request flags. EventWriteToFile stamps FileSaveTime, asks for a path
' and hands the grid to a writer, and the CSV writer reuses that stamp.
Imports System
Imports System.Math
Imports System.IO
Imports System.Text

Imports System.Data.SqlClient

Imports System.Data.SqlTypes

Imports Microsoft
Imports Microsoft.VisualBasic.ApplicationServices

Imports System.Runtime.InteropServices

Imports System.Windows.Forms.DataVisualization.Charting

Imports AxWMPLib

Imports System.Net.Sockets

Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions

Imports System.Drawing.Imaging

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads page 7 from the Snd6 members of CnfgSnd67Prm. The 6 is the zero-based sender index,
    ''' and the same index is used for SndTable and for SetMaxValSndCntrl below.
    ''' </summary>
    Private Sub SetPageSnd7Config()

        Dim i As Integer
        Dim SndWrdPrm As UShort
        Dim PrsSndDatStc As MainFrm_D545.SndTypDataPars
        Dim SndInptType As String
        Dim ThumbValDec As Decimal
        Dim ThumbValSht As Short

        ' An exception stops the fill at the step it reached. Controls set before it keep their
        ' new values, and later controls keep their old ones.
        Try

            ' The page is only filled when DeviceType equals 1; for any other value every control
            ' is left as it is.
            If DeviceType = 1 Then

                SndWrdPrm = CnfgSnd67Prm.Snd6TypParam

                ' ParseSndData splits the packed word into the fields used below: four combo-box
                ' selections and four enable flags.
                PrsSndDatStc = ParseSndData(SndWrdPrm)

                ' The sender-type combo is set here, before CompareSender, because CompareSender
                ' is passed this combo's SelectedIndex.
                SetCmbBxIndex(Me.CmbBx_SndTyp_Snd7, PrsSndDatStc.SndTyp)
                SetCmbBxIndex(Me.CmbBx_AlrmTyp_Snd7, PrsSndDatStc.AlarmLvl)
                SetCmbBxIndex(Me.CmbBx_AlrmHndl_Snd7, PrsSndDatStc.AlarmHnd)
                SetCmbBxIndex(Me.CmbBx_OpnAlrm_Snd7, PrsSndDatStc.AlarmOpn)

                ' The stored table is flat, with two entries per row: row i takes elements 2*i and
                ' 2*i+1, so row 3 reads elements 6 and 7 and the last row reads 30 and 31.
                For i = 0 To 15

                    ModBusRam.SndUsr_Define(i, 0) = CnfgSnd67Prm.Snd6Table(2 * i)
                    ModBusRam.SndUsr_Define(i, 1) = CnfgSnd67Prm.Snd6Table(2 * i + 1)

                Next

                'Copy configured Sender data from Flash to SndTable
                For i = 0 To 15

                    ' SndTable must hold this sender's rows before SetMaxValSndCntrl and
                    ' CompareSender run, because both work on SndTable at index 6.
                    SndTable(6, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                    SndTable(6, i, 1) = ModBusRam.SndUsr_Define(i, 1)

                Next

                ' call this to set max value in the respective counters
                ' used  for a specific sender
                ' reason there are only 16 digital and 16 analog counters and these are shared
                ' between sender 1-8, e.g. if sender 5 has 4 digital in SndTable(4,0 - 3,0) counter sndCnt0 - 3
                ' and sender 6 has 3 digital inputs configured in SndTable(5,0 - 2,0) counter sndCnt0 - 2
                SetMaxValSndCntrl(6)  ' 6 means page 7

                ' CompareSender checks the 16 rows against the sender dictionaries, using the type
                ' index just selected from the stored word rather than whatever the combo showed
                ' before, and returns the input-type text to select.
                SndInptType = CompareSender(listOfSenderValuesDict, 16, SndTable, 6, Me.CmbBx_SndTyp_Snd7.SelectedIndex, allSenderTypeDict, allSenderDict)

                CmbBx_InpTyp_Snd7.SelectedItem = SndInptType

                ' ChrToStr turns the stored character arrays into text for the name and alarm text
                ' boxes.
                MskdTxtBx_SndName_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6NameStr)

                MskdTxtBx_LowAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd7.Text = ChrToStr(CnfgSnd67Prm.Snd6HighAlrmStr)

                'Low/High Alarm/Warning Enable/Disable
                If PrsSndDatStc.LoAlrm = 1 Then
                    ' Only a flag equal to exactly 1 checks the box; any other value clears it.
                    ChckBx_LowAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd7.Checked = False
                End If

                If PrsSndDatStc.LoWarn = 1 Then
                    ChckBx_LowWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd7.Checked = False
                End If

                If PrsSndDatStc.HiAlrm = 1 Then
                    ChckBx_HighAlrmEnb_Snd7.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd7.Checked = False
                End If

                If PrsSndDatStc.HiWarn = 1 Then
                    ChckBx_HighWarnEnb_Snd7.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd7.Checked = False
                End If


                'Set limit and value of trackbars
                ThumbValDec = 0
                ThumbValSht = 0

                ' Each limit is loaded only when its box is checked. A cleared box leaves its
                ' TrackBar and NumericUpDown holding whatever they had before.
                If ChckBx_LowAlrmEnb_Snd7.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd6LowAlrmLim

                    ' The stored limit is clamped into the TrackBar range first, because assigning
                    ' a TrackBar Value outside Minimum..Maximum throws.
                    If ThumbValSht > TrckBr_LowAlrm_Snd7.Maximum Then ThumbValSht = TrckBr_LowAlrm_Snd7.Maximum
                    If ThumbValSht < TrckBr_LowAlrm_Snd7.Minimum Then ThumbValSht = TrckBr_LowAlrm_Snd7.Minimum

                    TrckBr_LowAlrm_Snd7.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    ' The up-down shows the clamped thumb in tenths. A stored 235 gives 23.5, and
                    ' a stored 900 on a TrackBar with Maximum 500 gives 50.0, so the thumb and the
                    ' up-down always agree.
                    NumUpDwn_LowAlrm_Snd7.Value = ThumbValDec / CType(10, Decimal)

                End If

                If ChckBx_LowWarnEnb_Snd7.Checked = True Then

                    ' The low warning uses the same clamp-then-scale steps as the low alarm, with
                    ' its own TrackBar bounds.
                    ThumbValSht = CnfgSnd67Prm.Snd6LowWarnLim

                    If ThumbValSht > TrckBr_LowWarn_Snd7.Maximum Then ThumbValSht = TrckBr_LowWarn_Snd7.Maximum
                    If ThumbValSht < TrckBr_LowWarn_Snd7.Minimum Then ThumbValSht = TrckBr_LowWarn_Snd7.Minimum

                    TrckBr_LowWarn_Snd7.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_LowWarn_Snd7.Value = ThumbValDec / CType(10, Decimal)


                End If

                If ChckBx_HighAlrmEnb_Snd7.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd6HighAlrmLim

                    If ThumbValSht > TrckBr_HighAlrm_Snd7.Maximum Then ThumbValSht = TrckBr_HighAlrm_Snd7.Maximum
                    If ThumbValSht < TrckBr_HighAlrm_Snd7.Minimum Then ThumbValSht = TrckBr_HighAlrm_Snd7.Minimum

                    TrckBr_HighAlrm_Snd7.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_HighAlrm_Snd7.Value = ThumbValDec / CType(10, Decimal)

                End If

                If ChckBx_HighWarnEnb_Snd7.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd6HighWarnLim

                    If ThumbValSht > TrckBr_HighWarn_Snd7.Maximum Then ThumbValSht = TrckBr_HighWarn_Snd7.Maximum
                    If ThumbValSht < TrckBr_HighWarn_Snd7.Minimum Then ThumbValSht = TrckBr_HighWarn_Snd7.Minimum

                    TrckBr_HighWarn_Snd7.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_HighWarn_Snd7.Value = ThumbValDec / CType(10, Decimal)


                End If

            End If

        Catch ex As Exception

            If False Then

                MsgBox("SetPageSnd7Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Fills page 8 the same way SetPageSnd7Config fills page 7, but reads the Snd7 members of
    ''' CnfgSnd67Prm and writes SndTable index 7.
    ''' </summary>
    Private Sub SetPageSnd8Config()

        Dim i As Integer
        Dim SndWrdPrm As UShort
        Dim PrsSndDatStc As MainFrm_D545.SndTypDataPars
        Dim SndInptType As String
        Dim ThumbValDec As Decimal
        Dim ThumbValSht As Short

        Try

            If DeviceType = 1 Then

                SndWrdPrm = CnfgSnd67Prm.Snd7TypParam

                PrsSndDatStc = ParseSndData(SndWrdPrm)

                SetCmbBxIndex(Me.CmbBx_SndTyp_Snd8, PrsSndDatStc.SndTyp)
                SetCmbBxIndex(Me.CmbBx_AlrmTyp_Snd8, PrsSndDatStc.AlarmLvl)
                SetCmbBxIndex(Me.CmbBx_AlrmHndl_Snd8, PrsSndDatStc.AlarmHnd)
                SetCmbBxIndex(Me.CmbBx_OpnAlrm_Snd8, PrsSndDatStc.AlarmOpn)

                ' Row i again takes elements 2*i and 2*i+1 of Snd7Table, so row 0 reads elements 0
                ' and 1.
                For i = 0 To 15

                    ModBusRam.SndUsr_Define(i, 0) = CnfgSnd67Prm.Snd7Table(2 * i)
                    ModBusRam.SndUsr_Define(i, 1) = CnfgSnd67Prm.Snd7Table(2 * i + 1)

                Next

                'Copy configured Sender data from Flash to SndTable
                For i = 0 To 15

                    ' Only plane 7 of SndTable is overwritten. The other senders' planes are left
                    ' untouched, even though SetMaxValSndCntrl below works with counters those
                    ' senders share.
                    SndTable(7, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                    SndTable(7, i, 1) = ModBusRam.SndUsr_Define(i, 1)

                Next

                ' call this to set max value in the respective counters
                ' used  for a specific sender
                ' reason there are only 16 digital and 16 analog counters and these are shared
                ' between sender 1-8, e.g. if sender 5 has 4 digital in SndTable(4,0 - 3,0) counter sndCnt0 - 3
                ' and sender 6 has 3 digital inputs configured in SndTable(5,0 - 2,0) counter sndCnt0 - 2
                SetMaxValSndCntrl(7)  ' 7 means page 8


                ' This call uses the combo index set a few lines above from Snd7TypParam, so it
                ' must stay after the SetCmbBxIndex calls.
                SndInptType = CompareSender(listOfSenderValuesDict, 16, SndTable, 7, Me.CmbBx_SndTyp_Snd8.SelectedIndex, allSenderTypeDict, allSenderDict)

                CmbBx_InpTyp_Snd8.SelectedItem = SndInptType

                MskdTxtBx_SndName_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7NameStr)

                MskdTxtBx_LowAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7LowAlrmStr)
                MskdTxtBx_HighAlrm_Snd8.Text = ChrToStr(CnfgSnd67Prm.Snd7HighAlrmStr)

                'Low/High Alarm/Warning Enable/Disable
                If PrsSndDatStc.LoAlrm = 1 Then
                    ChckBx_LowAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_LowAlrmEnb_Snd8.Checked = False
                End If

                If PrsSndDatStc.LoWarn = 1 Then
                    ChckBx_LowWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_LowWarnEnb_Snd8.Checked = False
                End If

                If PrsSndDatStc.HiAlrm = 1 Then
                    ChckBx_HighAlrmEnb_Snd8.Checked = True
                Else
                    ChckBx_HighAlrmEnb_Snd8.Checked = False
                End If

                If PrsSndDatStc.HiWarn = 1 Then
                    ChckBx_HighWarnEnb_Snd8.Checked = True
                Else
                    ChckBx_HighWarnEnb_Snd8.Checked = False
                End If


                'Set limit and value of trackbars
                ThumbValDec = 0
                ThumbValSht = 0

                ' A stored value outside the TrackBar range is pulled to the nearest end before
                ' the up-down is set to a tenth of it. For example, a stored -15 on a TrackBar
                ' with Minimum 0 shows 0.0.
                If ChckBx_LowAlrmEnb_Snd8.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd7LowAlrmLim

                    If ThumbValSht > TrckBr_LowAlrm_Snd8.Maximum Then ThumbValSht = TrckBr_LowAlrm_Snd8.Maximum
                    If ThumbValSht < TrckBr_LowAlrm_Snd8.Minimum Then ThumbValSht = TrckBr_LowAlrm_Snd8.Minimum

                    TrckBr_LowAlrm_Snd8.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_LowAlrm_Snd8.Value = ThumbValDec / CType(10, Decimal)

                End If

                If ChckBx_LowWarnEnb_Snd8.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd7LowWarnLim

                    If ThumbValSht > TrckBr_LowWarn_Snd8.Maximum Then ThumbValSht = TrckBr_LowWarn_Snd8.Maximum
                    If ThumbValSht < TrckBr_LowWarn_Snd8.Minimum Then ThumbValSht = TrckBr_LowWarn_Snd8.Minimum

                    TrckBr_LowWarn_Snd8.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_LowWarn_Snd8.Value = ThumbValDec / CType(10, Decimal)


                End If

                If ChckBx_HighAlrmEnb_Snd8.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd7HighAlrmLim

                    If ThumbValSht > TrckBr_HighAlrm_Snd8.Maximum Then ThumbValSht = TrckBr_HighAlrm_Snd8.Maximum
                    If ThumbValSht < TrckBr_HighAlrm_Snd8.Minimum Then ThumbValSht = TrckBr_HighAlrm_Snd8.Minimum

                    TrckBr_HighAlrm_Snd8.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_HighAlrm_Snd8.Value = ThumbValDec / CType(10, Decimal)

                End If

                ' An unchecked high-warning box skips this block, so the previous values remain.
                If ChckBx_HighWarnEnb_Snd8.Checked = True Then

                    ThumbValSht = CnfgSnd67Prm.Snd7HighWarnLim

                    If ThumbValSht > TrckBr_HighWarn_Snd8.Maximum Then ThumbValSht = TrckBr_HighWarn_Snd8.Maximum
                    If ThumbValSht < TrckBr_HighWarn_Snd8.Minimum Then ThumbValSht = TrckBr_HighWarn_Snd8.Minimum

                    TrckBr_HighWarn_Snd8.Value = ThumbValSht

                    ThumbValDec = CDec(ThumbValSht)

                    NumUpDwn_HighWarn_Snd8.Value = ThumbValDec / CType(10, Decimal)


                End If

            End If

        Catch ex As Exception

            If False Then

                MsgBox("SetPageSnd8Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' Rewrites the sender 1 unit and threshold labels from SndTypIx(0) and the current up-down
    ''' values. Each Rfrsh_SndN_ValLbl method does the same with index N-1 and page N's controls.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()

        Dim SndType As Integer

        ' The type index is taken from objSenderChart_Glb, not from the page's sender-type combo,
        ' so the labels follow the type held there.
        SndType = objSenderChart_Glb.SndTypIx(0)

        ' SetUnitLblStr is called once per label and must return at least two strings: element 0
        ' fills the first unit label and element 1 the second.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(SndType)(1)

        ' The up-down values, already in tenths, are converted to Double and formatted for the
        ' sender type. The labels show what the up-downs hold at call time, so call this after
        ' they change.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd1.Value), SndType)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd1.Value), SndType)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd1.Value), SndType)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd1.Value), SndType)

    End Sub
    ''' <summary>
    ''' Sender 2 uses index 1, one below its page number.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()

        Dim SndType As Integer

        SndType = objSenderChart_Glb.SndTypIx(1)

        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd2.Value), SndType)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd2.Value), SndType)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd2.Value), SndType)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd2.Value), SndType)

    End Sub

    Private Sub Rfrsh_Snd3_ValLbl()

        Dim SndType As Integer

        SndType = objSenderChart_Glb.SndTypIx(2)

        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd3.Value), SndType)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd3.Value), SndType)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd3.Value), SndType)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd3.Value), SndType)

    End Sub

    Private Sub Rfrsh_Snd4_ValLbl()

        Dim SndType As Integer

        SndType = objSenderChart_Glb.SndTypIx(3)

        Lbl_AlrmUnit1_Snd4.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd4.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd4.Value), SndType)
        Lbl_Val_LowWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd4.Value), SndType)
        Lbl_Val_HighWarn_Snd4.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd4.Value), SndType)
        Lbl_Val_HighAlrm_Snd4.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd4.Value), SndType)

    End Sub

    Private Sub Rfrsh_Snd5_ValLbl()

        Dim SndType As Integer

        SndType = objSenderChart_Glb.SndTypIx(4)

        Lbl_AlrmUnit1_Snd5.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd5.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd5.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd5.Value), SndType)
        Lbl_Val_LowWarn_Snd5.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd5.Value), SndType)
        Lbl_Val_HighWarn_Snd5.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd5.Value), SndType)
        Lbl_Val_HighAlrm_Snd5.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd5.Value), SndType)

    End Sub

    Private Sub Rfrsh_Snd6_ValLbl()

        Dim SndType As Integer

        SndType = objSenderChart_Glb.SndTypIx(5)

        Lbl_AlrmUnit1_Snd6.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd6.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd6.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd6.Value), SndType)
        Lbl_Val_LowWarn_Snd6.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd6.Value), SndType)
        Lbl_Val_HighWarn_Snd6.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd6.Value), SndType)
        Lbl_Val_HighAlrm_Snd6.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd6.Value), SndType)

    End Sub

    Private Sub Rfrsh_Snd7_ValLbl()

        Dim SndType As Integer

        SndType = objSenderChart_Glb.SndTypIx(6)

        Lbl_AlrmUnit1_Snd7.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd7.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd7.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd7.Value), SndType)
        Lbl_Val_LowWarn_Snd7.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd7.Value), SndType)
        Lbl_Val_HighWarn_Snd7.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd7.Value), SndType)
        Lbl_Val_HighAlrm_Snd7.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd7.Value), SndType)

    End Sub

    Private Sub Rfrsh_Snd8_ValLbl()

        Dim SndType As Integer

        ' Index 7 serves page 8, the same offset of one that SetPageSnd8Config uses for SndTable.
        SndType = objSenderChart_Glb.SndTypIx(7)

        Lbl_AlrmUnit1_Snd8.Text = SetUnitLblStr(SndType)(0)
        Lbl_AlrmUnit2_Snd8.Text = SetUnitLblStr(SndType)(1)

        Lbl_Val_LowAlrm_Snd8.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowAlrm_Snd8.Value), SndType)
        Lbl_Val_LowWarn_Snd8.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_LowWarn_Snd8.Value), SndType)
        Lbl_Val_HighWarn_Snd8.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighWarn_Snd8.Value), SndType)
        Lbl_Val_HighAlrm_Snd8.Text = CnvrtUnitToUnitStr(CDbl(Me.NumUpDwn_HighAlrm_Snd8.Value), SndType)

    End Sub
    ''' <summary>
    ''' No events are read here. The click only sets RequestType to 7 and raises RequestPending and
    ''' FastRqstRspns, and it does nothing while AllEvntEnb is False.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Scd_Evnt_Read.Click

        If AllEvntEnb = True Then

            RequestType = 7
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub
    ''' <summary>
    ''' Fetches the events by delegating entirely to GetAllEvents.
    ''' </summary>
    Private Sub EventRead()


        GetAllEvents()


    End Sub
    ''' <summary>
    ''' Asks for a target file and writes the event grid as CSV or as text, depending on the chosen
    ''' filter. The folder is remembered only after a write reports success.
    ''' </summary>
    Private Sub EventWriteToFile()

        Dim saveFileDialog As SaveFileDialog

        Try

            saveFileDialog = New SaveFileDialog

            Dim colmRow(DtGrdVw_Event.ColumnCount) As String

            With saveFileDialog

                .Title = languageDict("EventsSaveToFile")
                'Filter files by extension
                .AddExtension = True
                ' The filter order fixes FilterIndex: entry 1 is CSV and entry 2 is text.
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                ' FileSaveTime is stamped before the dialog opens, so the file name and the date
                ' and time lines written by EventListSaveToCSV share one moment, even if the user
                ' waits in the dialog.
                FileSaveTime = Now()
                ' A device address of 5 gives ID005. The name then ends with six digits of day,
                ' month and year, an underscore, and six digits of hour, minute and second.
                .FileName = "EventRecord_" _
                         + DeviceTypNm(DeviceType) + "_ID" _
                         + String.Format("{0:000}", MBSlvAddrVar) + "_" _
                         + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                ' Cancel skips writing and leaves EvntRcrdPathStr unchanged.
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    ' FilterIndex counts from 1, so only the CSV entry goes to EventListSaveToCSV,
                    ' and any other choice goes to the text writer.
                    If .FilterIndex = 1 Then

                        If EventListSaveToCSV(.FileName, _
                           DtGrdVw_Event) Then

                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            ' The chosen file's directory becomes both the in-memory start folder
                            ' and the stored setting, so the next dialog opens there.
                            Dim fi As New System.IO.FileInfo(.FileName)

                            EvntRcrdPathStr = fi.DirectoryName

                            My.Settings.EvntRcrdPath = EvntRcrdPathStr

                        End If

                    Else

                        If EventListSaveToText(.FileName, _
                           DtGrdVw_Event) Then

                            MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("EventsSaveToFile"))

                            Dim fi As New System.IO.FileInfo(.FileName)

                            EvntRcrdPathStr = fi.DirectoryName

                            My.Settings.EvntRcrdPath = EvntRcrdPathStr


                        End If

                    End If
                    
                End If
                .Dispose()
            End With

        Catch ex As Exception

            If False Then

                MsgBox("EventWriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' Uses the same flag pattern as the read button, with RequestType 8.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Scd_Evnt_Write.Click


        If AllEvntEnb = True Then

            RequestType = 8
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub
    ''' <summary>
    ''' Writes the grid to filename as semicolon-separated, quoted fields. Returns False only when
    ''' an exception escapes the per-cell handler.
    ''' </summary>
    Public Function EventListSaveToCSV(ByVal filename As String, ByVal Dgv As DataGridView) As Boolean

        Dim i As Integer, j As Integer, k As Integer, nmbr As Integer

        Dim writer As System.IO.StreamWriter = Nothing

        Dim Row As String
        Dim Colm As String
        Dim HdrList As String
        Dim dataString As String
        Dim RowList As String
        Dim separator As String
        Dim DmpStr As String


        Try

            Row = ""
            Colm = ""
            HdrList = ""
            dataString = ""
            RowList = ""

            ' Every field is wrapped in double quotes and followed by this separator, so each
            ' written line ends with a trailing semicolon.
            separator = ";"

            ' The second argument is False, so choosing an existing file replaces it rather than
            ' appending to it.
            writer = New System.IO.StreamWriter(filename, False, System.Text.Encoding.UTF8)

            '----------------------------------------------------------------------------------
            'write general device and file information
            '----------------------------------------------------------------------------------

            Row = """" + "Device Type : " + """" + separator + _
                 """" + DeviceTypNm(DeviceType) + """" + separator

            ' Four label/value lines come before the grid: device type name, address, and
            ' FileSaveTime as dd.MM.yy and HH.mm.ss. FileSaveTime must therefore be set before
            ' this function runs.
            writer.WriteLine(Row)

            Row = """" + "Device Address : " + """" + separator + _
                  """" + MBSlvAddrVar.ToString + """" + separator

            writer.WriteLine(Row)


            Row = """" + "File Save Date : " + """" + separator + _
                  """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + separator

            writer.WriteLine(Row)

            Row = """" + "File Save Time : " + """" + separator + _
                  """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + separator

            writer.WriteLine(Row)


            ' A blank line separates the information block from the first header row.
            writer.WriteLine()

            '----------------

            Row = ""

            ' The header text is built once and reused for every repeated header block.
            For i = 0 To Dgv.Columns.Count - 1

                HdrList = HdrList + """" + String.Format("{0}", Dgv.Columns(i).HeaderText) + """" + separator

            Next

            writer.WriteLine(HdrList)

            '------------------------------------------------------------------------------------------
            'add the columns to the csv file

            nmbr = 0

            'write row data
            'for the number of selected rows
            For j = 0 To Dgv.RowCount - 2

                ' The outer loop stops at RowCount - 2, which leaves out the grid's last row; that
                ' row is the new-row placeholder when the grid allows adding rows. An empty grid
                ' or a single-row grid writes no data lines.
                RowList = ""

                For k = 0 To Dgv.Columns.Count - 1

                    Try

                        ' A cell whose Value is Nothing is written as an empty field. A cell that
                        ' fails shows a message and adds no field, so later fields in that row
                        ' shift left.
                        Colm = Convert.ToString(Dgv.Rows(j).Cells(k).Value)

                        ' Only CR LF pairs are replaced by a space; a lone CR or a lone LF stays
                        ' in the field.
                        DmpStr = Colm

                        'filter CR LF characters in string

                        While DmpStr.Contains(vbCr + vbLf)

                            ' InStr counts from 1, so nmbr is the CR's position and nmbr - 1 its
                            ' zero-based index. For "ab", CR, LF, "cd" (length 6), nmbr is 3: the
                            ' first part is "ab", the second starts at index 4 with length 2,
                            ' giving "ab cd".
                            nmbr = InStr(DmpStr, vbCr + vbLf)

                            DmpStr = DmpStr.Substring(0, nmbr - 1) _
                                     + " " _
                                     + DmpStr.Substring(nmbr + 1, DmpStr.Length - nmbr - 1)

                        End While

                        ' Fields are appended in column order, the same order as the header.
                        RowList = RowList + """" + String.Format("{0}", DmpStr) + """" + separator

                    Catch ex As Exception

                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                    End Try

                Next

                ' A row's line is written after all its cells are tried, so a row with failed
                ' cells still produces a line.
                writer.WriteLine(RowList)

                'repeat heading per 25 records
                If (j + 1) Mod 25 = 0 Then

                    ' After every 25th data row (j = 24, 49, and so on) a blank line and the
                    ' header are repeated. When the data ends on such a row, the file ends with a
                    ' header.
                    writer.WriteLine()

                    'recall heading for sequence of 25 records
                    'add the columns to the csv file
                    writer.WriteLine(HdrList)

                End If

            Next


            ' Close flushes the UTF-8 writer, and only reaching this line leads to the True
            ' result.
            writer.Close()

        Catch ex As Exception

            ' On failure the writer is closed inside its own Try, so a second error cannot replace
            ' the first message. The partly written file stays on disk.
            If writer IsNot Nothing Then
                Try
                    writer.Close()
                Catch
                End Try
            End If

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, languageDict("EventsSaveToFile"))

            Return False

        End Try

        Return True

    End Function


End Class
End Namespace
