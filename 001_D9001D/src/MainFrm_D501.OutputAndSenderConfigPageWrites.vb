' Loads stored configuration values into the controls of the output and sender configuration pages
' of the main form. The output methods pass each entry of CnfgIOPrm.DigOUTParam or
' CnfgIOPrm.LEDParam to SetCmbBxIndex together with the combo box for that channel. Each sender
' method reads one sender's data from CnfgSnd01Prm or CnfgSnd23Prm and works in a fixed order. It
' decodes the packed type word with ParseSndData and stages the 16-row user table in
' ModBusRam.SndUsr_Define, then copies it into that sender's slot of SndTable. It then calls
' SetMaxValSndCntrl and CompareSender, fills the name and alarm texts, and sets the enable check
' boxes before the limit controls, because the limit steps read those check boxes.
#Region " Imports "

Imports System
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.Security.AccessControl
Imports System.Windows.Forms.DataVisualization.Charting


#End Region ' Imports

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region " Methods "

#Region "Define Data"
#Region "Modes and Status"

    ''' <summary>
    ''' Standard outputs: controls 01 to 04 take DigOUTParam entries 0 to 3, so each control number
    ''' is one more than its array index.
    ''' </summary>
    Private Sub SetPageStdOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
    End Sub

    ''' <summary>
    ''' Extension outputs start at control 09 and entry 8, so entries 4 to 7 of DigOUTParam are not
    ''' read by any method here.
    ''' </summary>
    Private Sub SetPageExtOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT09, CnfgIOPrm.DigOUTParam(8))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(11))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(14))

        ' Control numbering stays one above the entry index through control 40, which reads entry
        ' 39.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(15))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(HarmChnIxMax))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(23))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(31))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT39, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT40, CnfgIOPrm.DigOUTParam(39))
    End Sub
    ''' <summary>
    ''' LED outputs use their own array, LEDParam, with indexes 0 to 3 for controls Led01 to Led04.
    ''' </summary>
    Private Sub SetPageLedOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))

    End Sub
#End Region

#Region " Send Page"

    ''' <summary>
    ''' Sender 1 page: every value comes from the Snd0 fields of CnfgSnd01Prm, and the user table
    ''' goes into slot 0 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Dim Ix As Integer
        Dim CfgParam As UInt16

        Dim SndProp As SndTypDataPars
        Dim InpTypStr As String

        Dim DecVal As Decimal = 0
        Dim Val As Int16 = 0

        Try
            ' The 16-bit type word packs several settings, and ParseSndData splits it into the
            ' SndTyp, alarm and enable fields used below.
            CfgParam = CnfgSnd01Prm.Snd0TypParam
            SndProp = ParseSndData(CfgParam)

            ' The sender type combo has to be set here, before CompareSender, because its
            ' SelectedIndex is passed to that call.
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndProp.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndProp.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndProp.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndProp.AlarmOpn)

            ' Snd0Table is a flat list of 32 values stored as 16 pairs: for Ix = 5, elements 10
            ' and 11 go to columns 0 and 1 of row 5.
            For Ix = 0 To 15
                ModBusRam.SndUsr_Define(Ix, 0) = CnfgSnd01Prm.Snd0Table(2 * Ix)
                ModBusRam.SndUsr_Define(Ix, 1) = CnfgSnd01Prm.Snd0Table(2 * Ix + 1)
            Next

            ' SndUsr_Define is a staging area that the next sender method overwrites, so the rows
            ' are copied into SndTable, where the first index (0 here) keeps each sender's table
            ' separate.
            For Ix = 0 To 15
                SndTable(0, Ix, 0) = ModBusRam.SndUsr_Define(Ix, 0)
                SndTable(0, Ix, 1) = ModBusRam.SndUsr_Define(Ix, 1)
            Next

            ' Test Number of Program Sender Types: Set Max Index numbers for user tables
            SetMaxValSndCntrl(0)
            ' CompareSender gets the row count 16, the whole SndTable, this sender's slot 0 and
            ' the chosen sender type, and its string result is chosen as the item in the input
            ' type combo.
            InpTypStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = InpTypStr

            ' The name and the two alarm texts are stored as character data, and ChrToStr turns
            ' each one into a string for its masked text box.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Enables
            If SndProp.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If

            If SndProp.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            If SndProp.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If

            If SndProp.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            ' Only enabled limits are loaded; when a check box is cleared, its track bar and
            ' numeric control keep whatever values they had before.
            DecVal = 0
            Val = 0
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                Val = CnfgSnd01Prm.Snd0LowAlrmLim
                ' The stored limit is clamped to the track bar's range first, because
                ' TrackBar.Value throws when given a value outside Minimum..Maximum. With a range
                ' of 0 to 200, a stored 253 becomes 200.
                If Val > TrckBr_LowAlrm_Snd1.Maximum Then Val = TrckBr_LowAlrm_Snd1.Maximum
                If Val < TrckBr_LowAlrm_Snd1.Minimum Then Val = TrckBr_LowAlrm_Snd1.Minimum
                TrckBr_LowAlrm_Snd1.Value = Val
                DecVal = CDec(Val)
                ' Limits are kept as integers in tenths, so the numeric control shows the clamped
                ' value divided by 10: a stored 125 shows as 12.5.
                NumUpDwn_LowAlrm_Snd1.Value = DecVal / 10
            End If

            If ChckBx_LowWarnEnb_Snd1.Checked Then
                Val = CnfgSnd01Prm.Snd0LowWarnLim
                If Val > TrckBr_LowWarn_Snd1.Maximum Then Val = TrckBr_LowWarn_Snd1.Maximum
                If Val < TrckBr_LowWarn_Snd1.Minimum Then Val = TrckBr_LowWarn_Snd1.Minimum
                TrckBr_LowWarn_Snd1.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_LowWarn_Snd1.Value = DecVal / 10
            End If

            ' The high alarm follows the same clamp and divide-by-10 steps with its own track bar,
            ' so each limit is checked against its own control's range.
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                Val = CnfgSnd01Prm.Snd0HighAlrmLim
                If Val > TrckBr_HighAlrm_Snd1.Maximum Then Val = TrckBr_HighAlrm_Snd1.Maximum
                If Val < TrckBr_HighAlrm_Snd1.Minimum Then Val = TrckBr_HighAlrm_Snd1.Minimum
                TrckBr_HighAlrm_Snd1.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_HighAlrm_Snd1.Value = DecVal / 10
            End If

            If ChckBx_HighWarnEnb_Snd1.Checked Then
                Val = CnfgSnd01Prm.Snd0HighWarnLim
                If Val > TrckBr_HighWarn_Snd1.Maximum Then Val = TrckBr_HighWarn_Snd1.Maximum
                If Val < TrckBr_HighWarn_Snd1.Minimum Then Val = TrckBr_HighWarn_Snd1.Minimum
                TrckBr_HighWarn_Snd1.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_HighWarn_Snd1.Value = DecVal / 10
            End If

        Catch ex As Exception
            If (MBVariable.DebugOn = True) Then
                MsgBox("SetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sender 2 page: the same steps as sender 1, reading the Snd1 fields of CnfgSnd01Prm and
    ''' filling slot 1 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim Ix As Integer
        Dim CfgParam As UInt16

        Dim SndProp As SndTypDataPars
        Dim InpTypStr As String

        Dim DecVal As Decimal = 0
        Dim Val As Int16 = 0
        Try

            CfgParam = CnfgSnd01Prm.Snd1TypParam
            SndProp = ParseSndData(CfgParam)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndProp.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndProp.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndProp.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndProp.AlarmOpn)

            ' This loop overwrites the rows that sender 1 left in SndUsr_Define, so sender 1's
            ' table stays available only through slot 0 of SndTable.
            For Ix = 0 To 15
                ModBusRam.SndUsr_Define(Ix, 0) = CnfgSnd01Prm.Snd1Table(2 * Ix)
                ModBusRam.SndUsr_Define(Ix, 1) = CnfgSnd01Prm.Snd1Table(2 * Ix + 1)
            Next

            For Ix = 0 To 15
                SndTable(1, Ix, 0) = ModBusRam.SndUsr_Define(Ix, 0)
                SndTable(1, Ix, 1) = ModBusRam.SndUsr_Define(Ix, 1)
            Next
            ' Test Number of Program Sender Types: Set Max Index numbers for user tables
            SetMaxValSndCntrl(1)
            ' Slot 1 and CmbBx_SndTyp_Snd2 are passed here, so the result depends on the type
            ' index set a few lines above.
            InpTypStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = InpTypStr

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' Enables
            If SndProp.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If

            If SndProp.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If

            If SndProp.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If

            If SndProp.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If

            ' DecVal and Val are reset once, and every enabled block then gives Val a new value,
            ' so no limit reuses an earlier one.
            DecVal = 0
            Val = 0
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                Val = CnfgSnd01Prm.Snd1LowAlrmLim
                ' Raw limits outside the track bar range are clamped here, so the control never
                ' shows the out-of-range stored value.
                If Val > TrckBr_LowAlrm_Snd2.Maximum Then Val = TrckBr_LowAlrm_Snd2.Maximum
                If Val < TrckBr_LowAlrm_Snd2.Minimum Then Val = TrckBr_LowAlrm_Snd2.Minimum
                TrckBr_LowAlrm_Snd2.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_LowAlrm_Snd2.Value = DecVal / 10
            End If

            If ChckBx_LowWarnEnb_Snd2.Checked Then
                Val = CnfgSnd01Prm.Snd1LowWarnLim
                If Val > TrckBr_LowWarn_Snd2.Maximum Then Val = TrckBr_LowWarn_Snd2.Maximum
                If Val < TrckBr_LowWarn_Snd2.Minimum Then Val = TrckBr_LowWarn_Snd2.Minimum
                TrckBr_LowWarn_Snd2.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_LowWarn_Snd2.Value = DecVal / 10
            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                Val = CnfgSnd01Prm.Snd1HighAlrmLim
                If Val > TrckBr_HighAlrm_Snd2.Maximum Then Val = TrckBr_HighAlrm_Snd2.Maximum
                If Val < TrckBr_HighAlrm_Snd2.Minimum Then Val = TrckBr_HighAlrm_Snd2.Minimum
                TrckBr_HighAlrm_Snd2.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_HighAlrm_Snd2.Value = DecVal / 10
            End If

            If ChckBx_HighWarnEnb_Snd2.Checked Then
                Val = CnfgSnd01Prm.Snd1HighWarnLim
                If Val > TrckBr_HighWarn_Snd2.Maximum Then Val = TrckBr_HighWarn_Snd2.Maximum
                If Val < TrckBr_HighWarn_Snd2.Minimum Then Val = TrckBr_HighWarn_Snd2.Minimum
                TrckBr_HighWarn_Snd2.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_HighWarn_Snd2.Value = DecVal / 10
            End If

        Catch ex As Exception
            If (MBVariable.DebugOn = True) Then
                MsgBox("SetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sender 3 page: the data comes from the Snd2 fields of CnfgSnd23Prm, not CnfgSnd01Prm, and
    ''' the table goes into slot 2 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Dim Ix As Integer
        Dim CfgParam As UInt16

        Dim SndProp As SndTypDataPars
        Dim InpTypStr As String

        Dim DecVal As Decimal = 0
        Dim Val As Int16 = 0
        Try

            CfgParam = CnfgSnd23Prm.Snd2TypParam
            SndProp = ParseSndData(CfgParam)

            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndProp.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndProp.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndProp.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndProp.AlarmOpn)

            ' The pairs from Snd2Table are staged again in the same SndUsr_Define rows that
            ' senders 1 and 2 used.
            For Ix = 0 To 15
                ModBusRam.SndUsr_Define(Ix, 0) = CnfgSnd23Prm.Snd2Table(2 * Ix)
                ModBusRam.SndUsr_Define(Ix, 1) = CnfgSnd23Prm.Snd2Table(2 * Ix + 1)
            Next

            For Ix = 0 To 15
                SndTable(2, Ix, 0) = ModBusRam.SndUsr_Define(Ix, 0)
                SndTable(2, Ix, 1) = ModBusRam.SndUsr_Define(Ix, 1)
            Next

            ' SetMaxValSndCntrl is called for slot 2 only after that slot has been filled, and
            ' before CompareSender reads it.
            SetMaxValSndCntrl(2)
            InpTypStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = InpTypStr

            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Enables
            If SndProp.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If

            If SndProp.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If

            If SndProp.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If

            If SndProp.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            DecVal = 0
            Val = 0
            ' The low alarm limit for sender 3 is clamped to its own track bar, and the same value
            ' divided by 10 is shown in the numeric control.
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                Val = CnfgSnd23Prm.Snd2LowAlrmLim
                If Val > TrckBr_LowAlrm_Snd3.Maximum Then Val = TrckBr_LowAlrm_Snd3.Maximum
                If Val < TrckBr_LowAlrm_Snd3.Minimum Then Val = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_LowAlrm_Snd3.Value = DecVal / 10
            End If

            If ChckBx_LowWarnEnb_Snd3.Checked Then
                Val = CnfgSnd23Prm.Snd2LowWarnLim
                If Val > TrckBr_LowWarn_Snd3.Maximum Then Val = TrckBr_LowWarn_Snd3.Maximum
                If Val < TrckBr_LowWarn_Snd3.Minimum Then Val = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_LowWarn_Snd3.Value = DecVal / 10
            End If

            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                Val = CnfgSnd23Prm.Snd2HighAlrmLim
                If Val > TrckBr_HighAlrm_Snd3.Maximum Then Val = TrckBr_HighAlrm_Snd3.Maximum
                If Val < TrckBr_HighAlrm_Snd3.Minimum Then Val = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_HighAlrm_Snd3.Value = DecVal / 10
            End If

            ' The high warning is the last limit loaded. If all four check boxes are cleared, none
            ' of the track bars or numeric controls on this page change.
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                Val = CnfgSnd23Prm.Snd2HighWarnLim
                If Val > TrckBr_HighWarn_Snd3.Maximum Then Val = TrckBr_HighWarn_Snd3.Maximum
                If Val < TrckBr_HighWarn_Snd3.Minimum Then Val = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = Val
                DecVal = CDec(Val)
                NumUpDwn_HighWarn_Snd3.Value = DecVal / 10
            End If

        Catch ex As Exception
            ' As on the other sender pages, the message names the method that failed, so the debug
            ' output shows which page stopped loading.
            If (MBVariable.DebugOn = True) Then
                MsgBox("SetPageSnd3Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


#End Region

#End Region    ' Define Data 

#End Region ' Methods 

End Class ' MainFrm
End Namespace
