' Fills the three sender configuration pages from device parameter blocks, refreshes their unit
' labels, queues event read and write requests, and saves the event grid to a file. Each page fill
' follows the same chain. ParseSndData decodes the type word, and the combo boxes are set. The
' 32-entry sender table is copied through the shared scratch array ModBusRam.SndUsr_Define into
' that sender's slice of SndTable. Then SetMaxValSndCntrl and CompareSender run, and finally
' names, enable boxes and limits are shown. The button handlers do no I/O; they only set
' RequestType, RequestPending and FastRqstRspns. EventWriteToFile stamps FileSaveTime before
' EventListSaveToCSV writes it into the file header.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Windows
Imports System.Windows.Forms.DataVisualization.Charting
Imports AxWMPLib
Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads sender 1 into its page from the Snd0 fields of CnfgSnd01Prm, using 0 as the sender
    ''' index for SndTable and SetMaxValSndCntrl. Any exception ends the fill at that step, so the
    ''' page can be left partly updated.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Try
            Dim TypWord As UInt16
            Dim SndTypData As SndTypDataPars
            Dim cmpStr As String
            Dim ValDevice As Decimal
            Dim AlarmValue As Short

            '  Show all parameters
            '-----------------------------
            TypWord = CnfgSnd01Prm.Snd0TypParam
            ' Splits the 16-bit type word into the sender type, the three alarm settings and the
            ' four enable flags read below.
            SndTypData = ParseSndData(TypWord)

            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndTypData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndTypData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndTypData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndTypData.AlarmOpn)

            ' Include alarm and warning
            '-----------------------------
            For ix As Integer = 0 To 15
                ' The flat table holds 32 entries in pairs, and pair ix becomes row ix: for
                ' example, ix = 3 reads entries 6 and 7 into columns 0 and 1.
                ModBusRam.SndUsr_Define(ix, 0) = CnfgSnd01Prm.Snd0Table(2 * ix)
                ModBusRam.SndUsr_Define(ix, 1) = CnfgSnd01Prm.Snd0Table(2 * ix + 1)
            Next

            ' Define senders
            For ix As Integer = 0 To 15
                ' Copies the rows into slice 0 of SndTable, so sender 1 keeps its table after
                ' SndUsr_Define is overwritten by another page's load.
                SndTable(0, ix, 0) = ModBusRam.SndUsr_Define(ix, 0)
                SndTable(0, ix, 1) = ModBusRam.SndUsr_Define(ix, 1)
            Next

            ' Check sender value range from Sys-Param
            '---------------------------------------------
            SetMaxValSndCntrl(0) ' index for Snd1 

            ' set the index of CmbBx_InpTyp_Snd1 according to the INP address from the device
            cmpStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            ' CompareSender is passed the sender-type combo's SelectedIndex, so SetCmbBxIndex must
            ' run on that combo before this lookup. The string it returns picks the input-type
            ' entry.
            CmbBx_InpTyp_Snd1.SelectedItem = cmpStr

            ' Show Names 
            '--------------
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Show BitMapped Check-Boxes
            '-----------------------------
            If SndTypData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If
            If SndTypData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If
            If SndTypData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If
            If SndTypData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            ' Show NumericUpDowns
            '---------------------
            ValDevice = 0
            AlarmValue = 0

            ' A limit is loaded only when its enable box is checked; a disabled limit leaves its
            ' track bar and up-down unchanged. The stored value is in tenths. It is clamped to the
            ' track bar's Minimum and Maximum, shown raw on the track bar, and divided by 10 for
            ' the up-down. For example, raw 253 shows 25.3, and raw 500 with Maximum 400 shows 400
            ' and 40.0.
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd0LowAlrmLim
                If AlarmValue > Me.TrckBr_LowAlrm_Snd1.Maximum Then AlarmValue = Me.TrckBr_LowAlrm_Snd1.Maximum
                If AlarmValue < Me.TrckBr_LowAlrm_Snd1.Minimum Then AlarmValue = Me.TrckBr_LowAlrm_Snd1.Minimum
                Me.TrckBr_LowAlrm_Snd1.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                ' Decimal divided by 10 stays exact. If the result lies outside the up-down's own
                ' Minimum or Maximum, the setter throws, and the remaining limits are not loaded.
                NumUpDwn_LowAlrm_Snd1.Value = CDec(ValDevice / 10)

            End If
            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd0LowWarnLim
                If AlarmValue > Me.TrckBr_LowWarn_Snd1.Maximum Then AlarmValue = Me.TrckBr_LowWarn_Snd1.Maximum
                If AlarmValue < Me.TrckBr_LowWarn_Snd1.Minimum Then AlarmValue = Me.TrckBr_LowWarn_Snd1.Minimum
                Me.TrckBr_LowWarn_Snd1.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_LowWarn_Snd1.Value = CDec(ValDevice / 10)
            End If

            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd0HighAlrmLim
                If AlarmValue > Me.TrckBr_HighAlrm_Snd1.Maximum Then AlarmValue = Me.TrckBr_HighAlrm_Snd1.Maximum
                If AlarmValue < Me.TrckBr_HighAlrm_Snd1.Minimum Then AlarmValue = Me.TrckBr_HighAlrm_Snd1.Minimum
                Me.TrckBr_HighAlrm_Snd1.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_HighAlrm_Snd1.Value = CDec(ValDevice / 10)
            End If
            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd0HighWarnLim
                If AlarmValue > Me.TrckBr_HighWarn_Snd1.Maximum Then AlarmValue = Me.TrckBr_HighWarn_Snd1.Maximum
                If AlarmValue < Me.TrckBr_HighWarn_Snd1.Minimum Then AlarmValue = Me.TrckBr_HighWarn_Snd1.Minimum
                Me.TrckBr_HighWarn_Snd1.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_HighWarn_Snd1.Value = CDec(ValDevice / 10)
            End If

        Catch ex As Exception
            ' With Trace False the message box is skipped and the error is discarded.
            Dim Trace As Boolean = False
            If Trace Then MsgBox("SetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as sender 1, reading the Snd1 fields that CnfgSnd01Prm also holds, with sender
    ''' index 1 for SndTable and SetMaxValSndCntrl.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Try
            Dim TypWord As UInt16
            Dim SndTypData As SndTypDataPars
            Dim cmpStr As String
            Dim ValDevice As Decimal
            Dim AlarmValue As Short

            '  Show all parameters
            '-----------------------------
            TypWord = CnfgSnd01Prm.Snd1TypParam
            SndTypData = ParseSndData(TypWord)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndTypData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndTypData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndTypData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndTypData.AlarmOpn)

            ' Include alarm and warning
            '-----------------------------
            For ix As Integer = 0 To 15
                ' Pair ix of the 32-entry Snd1Table fills row ix of the shared scratch array,
                ' replacing whatever an earlier page load left there.
                ModBusRam.SndUsr_Define(ix, 0) = CnfgSnd01Prm.Snd1Table(2 * ix)
                ModBusRam.SndUsr_Define(ix, 1) = CnfgSnd01Prm.Snd1Table(2 * ix + 1)
            Next

            ' Define senders
            For ix As Integer = 0 To 15
                ' Slice 1 of SndTable keeps sender 2's copy once the scratch array is reused.
                SndTable(1, ix, 0) = ModBusRam.SndUsr_Define(ix, 0)
                SndTable(1, ix, 1) = ModBusRam.SndUsr_Define(ix, 1)
            Next

            ' Check sender value range from Sys-Param
            '---------------------------------------------
            SetMaxValSndCntrl(1) ' index for Snd2

            ' set the index of CmbBx_InpTyp_Snd2 according to the INP address from the device
            cmpStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            ' Depends on CmbBx_SndTyp_Snd2 having been set just above, since its SelectedIndex is
            ' passed to CompareSender.
            CmbBx_InpTyp_Snd2.SelectedItem = cmpStr

            ' Show Names 
            '--------------
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' Show BitMapped Check-Boxes
            '-----------------------------
            If SndTypData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If
            If SndTypData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If
            If SndTypData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If
            If SndTypData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If

            ' Show NumericUpDowns
            '---------------------
            ValDevice = 0
            AlarmValue = 0

            ' Same tenths scaling and track bar clamping as sender 1; for example, raw -15 within
            ' range shows -15 and -1.5.
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd1LowAlrmLim
                If AlarmValue > Me.TrckBr_LowAlrm_Snd2.Maximum Then AlarmValue = Me.TrckBr_LowAlrm_Snd2.Maximum
                If AlarmValue < Me.TrckBr_LowAlrm_Snd2.Minimum Then AlarmValue = Me.TrckBr_LowAlrm_Snd2.Minimum
                Me.TrckBr_LowAlrm_Snd2.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_LowAlrm_Snd2.Value = CDec(ValDevice / 10)
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd1LowWarnLim
                If AlarmValue > Me.TrckBr_LowWarn_Snd2.Maximum Then AlarmValue = Me.TrckBr_LowWarn_Snd2.Maximum
                If AlarmValue < Me.TrckBr_LowWarn_Snd2.Minimum Then AlarmValue = Me.TrckBr_LowWarn_Snd2.Minimum
                Me.TrckBr_LowWarn_Snd2.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_LowWarn_Snd2.Value = CDec(ValDevice / 10)
            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd1HighAlrmLim
                If AlarmValue > Me.TrckBr_HighAlrm_Snd2.Maximum Then AlarmValue = Me.TrckBr_HighAlrm_Snd2.Maximum
                If AlarmValue < Me.TrckBr_HighAlrm_Snd2.Minimum Then AlarmValue = Me.TrckBr_HighAlrm_Snd2.Minimum
                Me.TrckBr_HighAlrm_Snd2.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_HighAlrm_Snd2.Value = CDec(ValDevice / 10)
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                AlarmValue = CnfgSnd01Prm.Snd1HighWarnLim
                If AlarmValue > Me.TrckBr_HighWarn_Snd2.Maximum Then AlarmValue = Me.TrckBr_HighWarn_Snd2.Maximum
                If AlarmValue < Me.TrckBr_HighWarn_Snd2.Minimum Then AlarmValue = Me.TrckBr_HighWarn_Snd2.Minimum
                Me.TrckBr_HighWarn_Snd2.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_HighWarn_Snd2.Value = CDec(ValDevice / 10)
            End If

        Catch ex As Exception
            ' With Trace False the error is discarded and the rest of the page fill is skipped.
            Dim Trace As Boolean = False
            If Trace Then MsgBox("SetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for sender 3, reading the Snd2 fields of the second block CnfgSnd23Prm, with
    ''' sender index 2.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Try
            Dim TypWord As UInt16
            Dim SndTypData As SndTypDataPars
            Dim cmpStr As String
            Dim ValDevice As Decimal
            Dim AlarmValue As Short

            '  Show all parameters
            '-----------------------------
            TypWord = CnfgSnd23Prm.Snd2TypParam
            SndTypData = ParseSndData(TypWord)

            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndTypData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndTypData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndTypData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndTypData.AlarmOpn)

            ' Include alarm and warning
            '-----------------------------
            For ix As Integer = 0 To 15
                ' Pair ix of Snd2Table is entries 2*ix and 2*ix+1; ix = 15 reads entries 30 and
                ' 31, the last pair.
                ModBusRam.SndUsr_Define(ix, 0) = CnfgSnd23Prm.Snd2Table(2 * ix)
                ModBusRam.SndUsr_Define(ix, 1) = CnfgSnd23Prm.Snd2Table(2 * ix + 1)
            Next

            ' Define senders
            For ix As Integer = 0 To 15
                ' Slice 2 of SndTable holds sender 3's copy, which CompareSender reads with index
                ' 2 below.
                SndTable(2, ix, 0) = ModBusRam.SndUsr_Define(ix, 0)
                SndTable(2, ix, 1) = ModBusRam.SndUsr_Define(ix, 1)
            Next

            ' Check sender value range from Sys-Param
            '---------------------------------------------
            SetMaxValSndCntrl(2) ' index for Snd3

            ' set the index of CmbBx_InpTyp_Snd3 according to the INP address from the device
            cmpStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            ' Relies on CmbBx_SndTyp_Snd3 already being set, because its SelectedIndex picks the
            ' type passed to CompareSender.
            CmbBx_InpTyp_Snd3.SelectedItem = cmpStr

            ' Show Names 
            '--------------
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Show BitMapped Check-Boxes
            '-----------------------------
            If SndTypData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If
            If SndTypData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If
            If SndTypData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If
            If SndTypData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            ' Show NumericUpDowns
            '---------------------
            ValDevice = 0
            AlarmValue = 0

            ' Limits follow the enable boxes set above; each enabled value is clamped to its track
            ' bar range and shown divided by 10 in the up-down.
            If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                AlarmValue = CnfgSnd23Prm.Snd2LowAlrmLim
                If AlarmValue > Me.TrckBr_LowAlrm_Snd3.Maximum Then AlarmValue = Me.TrckBr_LowAlrm_Snd3.Maximum
                If AlarmValue < Me.TrckBr_LowAlrm_Snd3.Minimum Then AlarmValue = Me.TrckBr_LowAlrm_Snd3.Minimum
                Me.TrckBr_LowAlrm_Snd3.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_LowAlrm_Snd3.Value = CDec(ValDevice / 10)
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                AlarmValue = CnfgSnd23Prm.Snd2LowWarnLim
                If AlarmValue > Me.TrckBr_LowWarn_Snd3.Maximum Then AlarmValue = Me.TrckBr_LowWarn_Snd3.Maximum
                If AlarmValue < Me.TrckBr_LowWarn_Snd3.Minimum Then AlarmValue = Me.TrckBr_LowWarn_Snd3.Minimum
                Me.TrckBr_LowWarn_Snd3.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_LowWarn_Snd3.Value = CDec(ValDevice / 10)
            End If

            If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                AlarmValue = CnfgSnd23Prm.Snd2HighAlrmLim
                If AlarmValue > Me.TrckBr_HighAlrm_Snd3.Maximum Then AlarmValue = Me.TrckBr_HighAlrm_Snd3.Maximum
                If AlarmValue < Me.TrckBr_HighAlrm_Snd3.Minimum Then AlarmValue = Me.TrckBr_HighAlrm_Snd3.Minimum
                Me.TrckBr_HighAlrm_Snd3.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_HighAlrm_Snd3.Value = CDec(ValDevice / 10)
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                AlarmValue = CnfgSnd23Prm.Snd2HighWarnLim
                If AlarmValue > Me.TrckBr_HighWarn_Snd3.Maximum Then AlarmValue = Me.TrckBr_HighWarn_Snd3.Maximum
                If AlarmValue < Me.TrckBr_HighWarn_Snd3.Minimum Then AlarmValue = Me.TrckBr_HighWarn_Snd3.Minimum
                Me.TrckBr_HighWarn_Snd3.Value = CInt(AlarmValue)
                ValDevice = CDec(AlarmValue)
                NumUpDwn_HighWarn_Snd3.Value = CDec(ValDevice / 10)
            End If

        Catch ex As Exception
            ' With Trace False the error is dropped silently.
            Dim Trace As Boolean = False
            If Trace Then MsgBox("SetPageSnd3Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Takes sender 1's type index from slot 0 of objSenderChart_Glb.SndTypIx. SetUnitLblStr
    ''' supplies two unit strings, element 0 and element 1. Each of the four up-down values is then
    ''' converted for display. The up-downs are read whether or not their enable boxes are checked.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim SndTypIx As Int32 = objSenderChart_Glb.SndTypIx(0)
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(SndTypIx)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(SndTypIx)(1)
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd1.Value, SndTypIx)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd1.Value, SndTypIx)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd1.Value, SndTypIx)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd1.Value, SndTypIx)
    End Sub

    ''' <summary>
    ''' Same as sender 1, using slot 1 of SndTypIx and the Snd2 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim SndTypIx As Int32 = objSenderChart_Glb.SndTypIx(1)
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(SndTypIx)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(SndTypIx)(1)
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd2.Value, SndTypIx)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd2.Value, SndTypIx)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd2.Value, SndTypIx)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd2.Value, SndTypIx)
    End Sub

    ''' <summary>
    ''' Same as sender 1, using slot 2 of SndTypIx and the Snd3 controls.
    ''' </summary>
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim SndTypIx As Int32 = objSenderChart_Glb.SndTypIx(2)
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(SndTypIx)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(SndTypIx)(1)
        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowAlrm_Snd3.Value, SndTypIx)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_LowWarn_Snd3.Value, SndTypIx)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighWarn_Snd3.Value, SndTypIx)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(NumUpDwn_HighAlrm_Snd3.Value, SndTypIx)
    End Sub

    ''' <summary>
    ''' Does nothing unless AllEvntEnb is True. Otherwise it only records request 7 as pending and
    ''' asks for fast response timing; no data is read here.
    ''' </summary>
    Private Sub Btn_Scd_Evnt_Read_Click(ByVal sender As Object, _
                                        ByVal e As EventArgs) _
                                        Handles Btn_Scd_Evnt_Read.Click
        If MBVariable.AllEvntEnb = True Then
            RequestType = 7
            RequestPending = True
            MBVariable.FastRqstRspns = True ' Set time for fast respons
        End If
    End Sub

    ''' <summary>
    ''' Delegates entirely to GetAllEvents.
    ''' </summary>
    Private Sub EventRead()
        GetAllEvents()
    End Sub

    ''' <summary>
    ''' Asks the user for a target file, then writes the event grid as CSV or text depending on the
    ''' chosen filter. It remembers the folder only after a successful write. Errors are discarded
    ''' while Trace is False.
    ''' </summary>
    Private Sub EventWriteToFile()
        Try
            Dim blnTmp As Boolean
            Dim pfi As IO.FileInfo

            Dim SaveFileDgv = New System.Windows.Forms.SaveFileDialog() ' Create new object
            Dim AllLines(DtGrdVw_Event.ColumnCount) As String

            With SaveFileDgv
                .Title = MainControlModule.languageDict("EventsSaveToFile")
                .AddExtension = True
                .Filter = "Csv File (*.csv)|*.csv|Text File (*.txt)|*.txt"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = EvntRcrdPathStr
                ' FileSaveTime is set before the dialog opens and reused by the CSV header. The
                ' header's date and time therefore match the suggested file name even if the user
                ' waits in the dialog.
                FileSaveTime = Now
                ' The suggested name zero-pads the slave address to three digits, so address 7
                ' becomes ID007. It then appends the day, month and two-digit year, followed by
                ' hours, minutes and seconds of FileSaveTime.
                .FileName = "EventRecord_" + Me.DeviceTypNm(DeviceType) + "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) + _
                    "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
            End With

            If SaveFileDgv.ShowDialog() = DialogResult.OK Then
                ' FilterIndex counts from 1, so 1 is the csv entry; any other index, here the txt
                ' entry, goes to the text writer.
                If SaveFileDgv.FilterIndex = 1 Then
                    blnTmp = EventListSaveToCSV(SaveFileDgv.FileName, DtGrdVw_Event)
                Else
                    blnTmp = EventListSaveToText(SaveFileDgv.FileName, DtGrdVw_Event)
                End If

                ' Only a successful save updates EvntRcrdPathStr and the EvntRcrdPath setting, so
                ' the next dialog opens in the folder just used.
                If blnTmp = True Then
                    MsgBox(MainControlModule.languageDict("WriteOK"), MsgBoxStyle.Information, MainControlModule.languageDict("EventsSaveToFile"))

                    pfi = New System.IO.FileInfo(SaveFileDgv.FileName)
                    EvntRcrdPathStr = pfi.DirectoryName

                    My.Settings.EvntRcrdPath = EvntRcrdPathStr
                End If

            End If
            ' Reached whether or not the user pressed OK, so the dialog is released on cancel too.
            SaveFileDgv.Dispose()

            SaveFileDgv = Nothing

        Catch ex As Exception
            Dim Trace As Boolean = False
            If Trace Then MsgBox("EventWriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub Btn_Scd_Evnt_Write_Click(ByVal sender As Object, _
                                         ByVal e As EventArgs) _
                                         Handles Btn_Scd_Evnt_Write.Click
        ' Same gating as the read button, but records request 8.
        If MBVariable.AllEvntEnb = True Then
            RequestType = 8
            RequestPending = True
            MBVariable.FastRqstRspns = True ' Set time for fast respons
        End If
    End Sub

    'Save Eventlist to csv-File
    Public Function EventListSaveToCSV(ByVal filename As String, _
                                       ByVal Dgv As DataGridView) As Boolean
        ' Writes the event grid as semicolon-separated, quoted text. It returns False only when an
        ' error escapes the outer Try; an error in a single cell shows a message and the row
        ' carries on with the next cell.
        Dim sw As StreamWriter = Nothing
        Try
            Dim i As Int32
            Dim j As Int32
            Dim n As Int32
            Dim strLn As String
            Dim Mystr As String
            Dim myDeviderStr As String

            Dim HeaderStr As String
            Dim RowsStr As String
            Dim ValStr As String

            HeaderStr = ""
            RowsStr = ""
            Mystr = ""
            ValStr = ""
            strLn = ""
            ' Every field is wrapped in double quotes and followed by the delimiter, so each
            ' written line ends with a trailing semicolon.
            myDeviderStr = ";"

            ' The writer does not append: saving to a file that already exists replaces it.
            sw = New StreamWriter(filename, False, System.Text.Encoding.UTF8)

            ' A tripled quote inside a VB string literal yields one quote character. The line
            ' comes out as "Device Type : "; followed by the quoted device name and a semicolon.
            HeaderStr = """Device Type : """ + myDeviderStr + """" + Me.DeviceTypNm(DeviceType) + """" + myDeviderStr
            sw.WriteLine(HeaderStr)
            HeaderStr = """Device Address : """ + myDeviderStr + """" + MBVariable.MBSlvAddrVar.ToString + """" + myDeviderStr
            sw.WriteLine(HeaderStr)
            ' Uses FileSaveTime as last set, normally by EventWriteToFile just before this call.
            HeaderStr = """File Save Date : """ + myDeviderStr + """" + String.Format("{0:dd.MM.yy}", FileSaveTime) + """" + myDeviderStr
            sw.WriteLine(HeaderStr)
            HeaderStr = """File Save Time : """ + myDeviderStr + """" + String.Format("{0:HH.mm.ss}", FileSaveTime) + """" + myDeviderStr
            sw.WriteLine(HeaderStr)
            sw.WriteLine()

            'Write the headers.
            HeaderStr = ""
            For i = 0 To Dgv.Columns.Count - 1
                ' strLn accumulates the column header row and is kept so it can be repeated
                ' further down.
                strLn = strLn + """" + String.Format("{0}", Dgv.Columns(i).HeaderText) + """" + myDeviderStr
            Next
            sw.WriteLine(strLn)

            'Write all the rows.
            n = 0
            ' Stops one short of RowCount, so the grid's last row is never written; with zero or
            ' one row, no data lines are produced.
            For i = 0 To Dgv.RowCount - 2
                RowsStr = ""
                For j = 0 To Dgv.Columns.Count - 1
                    Try
                        ' A cell whose Value is Nothing is written as an empty field.
                        ValStr = Convert.ToString(Dgv.Rows(i).Cells(j).Value)
                        Mystr = ValStr
                        ' Replaces each CR LF pair with a space. InStr is 1-based, so n - 1 is the
                        ' zero-based position of CR, and n + 1 is just past LF. For example, ab CR
                        ' LF cd gives n = 3, keeps ab, resumes at index 4 and yields "ab cd". A
                        ' lone CR or LF is left in place.
                        While Mystr.Contains(Chr(13) + Chr(10))
                            n = InStr(Mystr, Chr(13) + Chr(10))
                            Mystr = Mystr.Substring(0, n - 1) + Chr(32) + Mystr.Substring(n + 1, Mystr.Length - n - 1)
                        End While
                        RowsStr = RowsStr + """" + String.Format("{0}", Mystr) + """" + myDeviderStr
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Next
                sw.WriteLine(RowsStr)
                ' After every 25th data row (i = 24, 49, ...) a blank line and the header row are
                ' repeated, so 60 rows get repeats after rows 25 and 50.
                If (i + 1) Mod 25 = 0 Then
                    sw.WriteLine()
                    sw.WriteLine(strLn)
                End If
            Next

            'Save File.
            sw.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MainControlModule.languageDict("EventsSaveToFile"))
            Return False
        Finally
            ' Runs on both paths. Closing a writer that the Try already closed has no further
            ' effect, and a writer left open by an exception is closed here.
            If sw IsNot Nothing Then sw.Close()
        End Try
        ' Reached only when the Try completes, because the Catch returns False first.
        Return True
    End Function

End Class
End Namespace
