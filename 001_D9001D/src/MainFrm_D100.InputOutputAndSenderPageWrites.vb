' Loads stored configuration values into the controls of the configuration pages: four digital
' inputs, five digital outputs and three senders. It also refreshes each sender's alarm-limit
' labels in display units. Each input word and each sender type word is a single UShort that
' ParseInputData or ParseSndData splits into fields, and SetCmbBxIndex uses each field as a combo
' box index. For a sender, the 16-pair table goes first into the shared ModBusRam.SndUsr_Define
' and then into that sender's slot of SndTable. Only after that are SetMaxValSndCntrl and
' CompareSender called with the same slot index, so the copy must come first. Stored limits are
' clamped to the track bar range and shown in the up-down divided by 10, and the Rfrsh_* methods
' later read those up-down values back.
Imports System.Math
Imports D9001D.ModBus
Imports System.Management
Imports System.Security.AccessControl
Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D.ComModBus
Imports DT_Logo
Imports System.Timers
Imports D9001D.TypeDefModule
Imports D9001D.ModeControlModule
Imports D9001D.SndTypeSystem
Imports System.Drawing.Text
Imports D9001D.GlobalConstants
Imports D9001D.MainCrvControlModule
Imports D9001D.MainControlModule
Imports D9001D.ModBusRam
Imports D9001D.CnfgSvControl
Imports D9001D.CnfgComConnection

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

#Region "Display Main Configuration"

    ''' <summary>
    '''   set GUI PageStdInConfig values
    ''' </summary>
    Private Sub SetPageStdInConfig()
        Dim iTmp As UShort
        Dim stInputData As INDataPars

        ' Input 1's whole configuration is one UShort at index 0. ParseInputData yields the seven
        ' fields, and each field is mapped straight to a combo box below.
        iTmp = CnfgIOPrm.DigINParam(0)
        stInputData = ParseInputData(iTmp)

        ' Each decoded field is used directly as a combo index, so the item order in every combo
        ' must follow the numeric encoding of its field.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN01, stInputData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN01, stInputData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN01, stInputData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN01, stInputData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN01, stInputData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN01, stInputData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN01, stInputData.InpDly)

        ' Same decoding as input 1, for index 1.
        iTmp = CnfgIOPrm.DigINParam(1)
        stInputData = ParseInputData(iTmp)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN02, stInputData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN02, stInputData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN02, stInputData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN02, stInputData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN02, stInputData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN02, stInputData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN02, stInputData.InpDly)

        ' Index 2 drives the DigIN03 controls.
        iTmp = CnfgIOPrm.DigINParam(2)
        stInputData = ParseInputData(iTmp)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN03, stInputData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN03, stInputData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN03, stInputData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN03, stInputData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN03, stInputData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN03, stInputData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN03, stInputData.InpDly)

        ' Index 3 drives the DigIN04 controls; four inputs are loaded in total.
        iTmp = CnfgIOPrm.DigINParam(3)
        stInputData = ParseInputData(iTmp)

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigIN04, stInputData.InpFunc)
        SetCmbBxIndex(CmbBx_Cnfg_Ltch_DigIN04, stInputData.LatchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Alrm_DigIN04, stInputData.AlarmTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Smpl_DigIN04, stInputData.SmplTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Cntc_DigIN04, stInputData.ContcTyp)
        SetCmbBxIndex(CmbBx_Cnfg_Swtc_DigIN04, stInputData.SwtchTyp)
        SetCmbBxIndex(CmbBx_Cnfg_IDly_DigIN04, stInputData.InpDly)
    End Sub
    ''' <summary>
    '''   set GUI PageStdOutConfig values
    ''' </summary>
    Private Sub SetPageStdOutConfig()

        ' Output settings need no parsing. Each DigOUTParam entry (indices 0 to 4 for outputs 1 to
        ' 5) is passed as the combo index unchanged.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))

    End Sub
    ''' <summary>
    '''   set GUI PageSender1Configuration values
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Dim iTmp As UShort
        Dim stSndData As SndTypDataPars
        Dim sTmp As String
        Dim ix1 As Int32
        Dim nTmp As Decimal
        Dim sTmp2 As Short

        ' Any exception skips every later step for this sender, so controls loaded before the
        ' failing step keep their new values and the rest keep their old ones. A message appears
        ' only when blnMsgBxPrgOnRun is True.
        Try
            ' One packed word carries sender type, alarm level, alarm handling, open-alarm choice
            ' and the four limit enable flags, all decoded by ParseSndData.
            iTmp = CnfgSnd01Prm.Snd0TypParam
            stSndData = ParseSndData(iTmp)

            SetCmbBxIndex(CmbBx_SndTyp_Snd1, stSndData.SndTyp)
            Call SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, stSndData.AlarmLvl)
            Call SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, stSndData.AlarmHnd)
            ' OpnAlrmTyp clearing alarm if connection to a previously connected sender
            ' is disrupted.
            Call SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, stSndData.AlarmOpn)

            ' Sender Dim definition in ram
            For ix1 = 0 To 15 Step 1
                ' Snd0Table stores 16 pairs interleaved: entry 2*ix1 goes to column 0 and entry
                ' 2*ix1+1 to column 1. For example, ix1 = 3 reads entries 6 and 7. SndUsr_Define
                ' is overwritten by each SetPageSndNConfig, so afterwards it holds the last sender
                ' loaded.
                ModBusRam.SndUsr_Define(ix1, 0) = CnfgSnd01Prm.Snd0Table(2 * ix1)
                ModBusRam.SndUsr_Define(ix1, 1) = CnfgSnd01Prm.Snd0Table(2 * ix1 + 1)
            Next

            '  Sender Table definition in form of physical unit
            For ix1 = 0 To 15 Step 1
                ' Slot 0 of SndTable's first dimension belongs to sender 1. Slots 1 and 2 are
                ' filled the same way by the other two methods.
                SndTable(0, ix1, 0) = ModBusRam.SndUsr_Define(ix1, 0)
                SndTable(0, ix1, 1) = ModBusRam.SndUsr_Define(ix1, 1)
            Next

            ' SetMaxValSndCntrl and CompareSender both get index 0, matching the SndTable slot
            ' just filled. Both run before the limit clamping below.
            Call SetMaxValSndCntrl(0)
            ' CompareSender gets the point count 16, the filled table slot and the sender type
            ' index chosen just above on CmbBx_SndTyp_Snd1. The type combo must therefore be set
            ' first. The returned string is then selected in the input-type combo.
            sTmp = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = sTmp

            ' ChrToStr turns the stored name and alarm text fields into strings for the masked
            ' text boxes.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Each flag is checked against exactly 1. Any other decoded value, 0 included, clears
            ' the check box.
            If stSndData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If

            If stSndData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            If stSndData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If

            If stSndData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If

            ' When a flag is off, its block below is skipped. The matching track bar and up-down
            ' then keep whatever values they already had.
            nTmp = CDec(0.0)
            sTmp2 = 0

            ' Limits are stored in tenths and clamped to the track bar range first. The track bar
            ' gets the raw value and the up-down gets value / 10. Example: stored 253 with Maximum
            ' 200 becomes 200, and the up-down shows 20.0. Stored -15 inside the range shows -1.5.
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd0LowAlrmLim

                If sTmp2 > TrckBr_LowAlrm_Snd1.Maximum Then
                    sTmp2 = TrckBr_LowAlrm_Snd1.Maximum
                End If

                If sTmp2 < TrckBr_LowAlrm_Snd1.Minimum Then
                    sTmp2 = TrckBr_LowAlrm_Snd1.Minimum
                End If
                ' The clamp is needed because assigning a TrackBar.Value outside Minimum..Maximum
                ' throws ArgumentOutOfRangeException.
                TrckBr_LowAlrm_Snd1.Value = sTmp2
                nTmp = CDec(sTmp2)
                ' Decimal division keeps the tenth exact. The up-down's own Minimum..Maximum is
                ' not checked here, so a value outside it throws and ends the method in the Catch.
                NumUpDwn_LowAlrm_Snd1.Value = nTmp / 10

            End If

            ' Same clamp and /10 scaling, applied to the low warning limit.
            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd0LowWarnLim

                If sTmp2 > TrckBr_LowWarn_Snd1.Maximum Then
                    sTmp2 = TrckBr_LowWarn_Snd1.Maximum
                End If

                If sTmp2 < TrckBr_LowWarn_Snd1.Minimum Then
                    sTmp2 = TrckBr_LowWarn_Snd1.Minimum
                End If
                TrckBr_LowWarn_Snd1.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_LowWarn_Snd1.Value = nTmp / 10
            End If

            ' Same clamp and scaling for the high alarm limit.
            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd0HighAlrmLim

                If sTmp2 > TrckBr_HighAlrm_Snd1.Maximum Then
                    sTmp2 = TrckBr_HighAlrm_Snd1.Maximum
                End If

                If sTmp2 < TrckBr_HighAlrm_Snd1.Minimum Then
                    sTmp2 = TrckBr_HighAlrm_Snd1.Minimum
                End If

                TrckBr_HighAlrm_Snd1.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_HighAlrm_Snd1.Value = nTmp / 10
            End If

            ' Same clamp and scaling for the high warning limit, the last of the four.
            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd0HighWarnLim

                If sTmp2 > TrckBr_HighWarn_Snd1.Maximum Then
                    sTmp2 = TrckBr_HighWarn_Snd1.Maximum
                End If

                If sTmp2 < TrckBr_HighWarn_Snd1.Minimum Then
                    sTmp2 = TrckBr_HighWarn_Snd1.Minimum
                End If

                TrckBr_HighWarn_Snd1.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_HighWarn_Snd1.Value = nTmp / 10

            End If

        Catch ex As Exception
            ' When blnMsgBxPrgOnRun is False, the exception is dropped without any notice.
            If blnMsgBxPrgOnRun = True Then
                MsgBox("SetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    '''   set GUI PageSender2Configuration values
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim iTmp As UShort
        Dim stSndData As SndTypDataPars
        Dim sTmp As String
        Dim ix1 As Int32
        Dim nTmp As Decimal

        Dim sTmp2 As Short

        Try
            ' Sender 2 reads the Snd1 fields of CnfgSnd01Prm and uses SndTable slot 1. The steps
            ' and their order are the same as for sender 1.
            iTmp = CnfgSnd01Prm.Snd1TypParam
            stSndData = ParseSndData(iTmp)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, stSndData.SndTyp)
            ' Alarm level -> -Warning ; -Alarm ; -Both
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, stSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, stSndData.AlarmHnd)
            ' OpnAlrmTyp clearing alarm if connection to a previously connected sender
            ' is disrupted.
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, stSndData.AlarmOpn)

            ' Sender Dim definition in ram
            For ix1 = 0 To 15 Step 1
                ' Same interleaved pair copy as sender 1, from Snd1Table. This replaces the shared
                ' SndUsr_Define contents left by sender 1.
                ModBusRam.SndUsr_Define(ix1, 0) = CnfgSnd01Prm.Snd1Table(2 * ix1)
                ModBusRam.SndUsr_Define(ix1, 1) = CnfgSnd01Prm.Snd1Table(2 * ix1 + 1)
            Next


            For ix1 = 0 To 15 Step 1
                ' Slot 1 of SndTable holds sender 2's table.
                SndTable(1, ix1, 0) = ModBusRam.SndUsr_Define(ix1, 0)
                SndTable(1, ix1, 1) = ModBusRam.SndUsr_Define(ix1, 1)
            Next

            ' Index 1 must match the SndTable slot filled just above.
            Call SetMaxValSndCntrl(1)
            ' Uses the type just selected on CmbBx_SndTyp_Snd2, so that selection has to happen
            ' first.
            sTmp = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = sTmp
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)

            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            If stSndData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If

            If stSndData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If

            If stSndData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If

            If stSndData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If

            ' Flags that are off leave the matching controls at their earlier values.
            nTmp = CDec(0.0)
            sTmp2 = 0

            ' Stored tenths are clamped to the track bar range, then shown divided by 10. Example:
            ' stored 75 gives 7.5.
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd1LowAlrmLim

                If sTmp2 > TrckBr_LowAlrm_Snd2.Maximum Then
                    sTmp2 = TrckBr_LowAlrm_Snd2.Maximum
                End If

                If sTmp2 < TrckBr_LowAlrm_Snd2.Minimum Then
                    sTmp2 = TrckBr_LowAlrm_Snd2.Minimum
                End If

                TrckBr_LowAlrm_Snd2.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_LowAlrm_Snd2.Value = nTmp / 10

            End If

            If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd1LowWarnLim

                If sTmp2 > TrckBr_LowWarn_Snd2.Maximum Then
                    sTmp2 = TrckBr_LowWarn_Snd2.Maximum
                End If

                If sTmp2 < TrckBr_LowWarn_Snd2.Minimum Then
                    sTmp2 = TrckBr_LowWarn_Snd2.Minimum
                End If

                TrckBr_LowWarn_Snd2.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_LowWarn_Snd2.Value = nTmp / 10

            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd1HighAlrmLim

                If sTmp2 > TrckBr_HighAlrm_Snd2.Maximum Then
                    sTmp2 = TrckBr_HighAlrm_Snd2.Maximum
                End If

                If sTmp2 < TrckBr_HighAlrm_Snd2.Minimum Then
                    sTmp2 = TrckBr_HighAlrm_Snd2.Minimum
                End If

                TrckBr_HighAlrm_Snd2.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_HighAlrm_Snd2.Value = nTmp / 10

            End If

            If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                sTmp2 = CnfgSnd01Prm.Snd1HighWarnLim

                If sTmp2 > TrckBr_HighWarn_Snd2.Maximum Then
                    sTmp2 = TrckBr_HighWarn_Snd2.Maximum
                End If

                If sTmp2 < TrckBr_HighWarn_Snd2.Minimum Then
                    sTmp2 = TrckBr_HighWarn_Snd2.Minimum
                End If

                TrckBr_HighWarn_Snd2.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_HighWarn_Snd2.Value = nTmp / 10

            End If

        Catch ex As Exception
            ' The message is shown only when blnMsgBxPrgOnRun is True.
            If blnMsgBxPrgOnRun = True Then
                MsgBox("SetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    '''   set GUI PageSender3Configuration values
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Dim iTmp As UShort
        Dim stSndData As SndTypDataPars
        Dim sTmp As String
        Dim ix1 As Int32
        Dim nTmp As Decimal

        Dim sTmp2 As Short
        Try

            ' Sender 3 reads the Snd2 fields of CnfgSnd23Prm and uses SndTable slot 2.
            iTmp = CnfgSnd23Prm.Snd2TypParam
            stSndData = ParseSndData(iTmp)

            SetCmbBxIndex(CmbBx_SndTyp_Snd3, stSndData.SndTyp)
            ' Alarm level -> -Warning ; -Alarm ; -Both
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, stSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, stSndData.AlarmHnd)
            ' OpnAlrmTyp clearing alarm if connection to a previously connected sender
            ' is disrupted.
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, stSndData.AlarmOpn)

            ' Sender Dim definition in ram
            For ix1 = 0 To 15 Step 1
                ' Pair k of Snd2Table sits at entries 2k and 2k+1. The copy again overwrites the
                ' shared SndUsr_Define.
                ModBusRam.SndUsr_Define(ix1, 0) = CnfgSnd23Prm.Snd2Table(2 * ix1)
                ModBusRam.SndUsr_Define(ix1, 1) = CnfgSnd23Prm.Snd2Table(2 * ix1 + 1)
            Next

            '   Sender Table definition in form of physical unit
            For ix1 = 0 To 15 Step 1
                ' Slot 2 of SndTable holds sender 3's table.
                SndTable(2, ix1, 0) = ModBusRam.SndUsr_Define(ix1, 0)
                SndTable(2, ix1, 1) = ModBusRam.SndUsr_Define(ix1, 1)
            Next

            ' Index 2 matches the slot filled just above.
            Call SetMaxValSndCntrl(2)
            ' Depends on CmbBx_SndTyp_Snd3 having already been set from the decoded type.
            sTmp = CompareSender(listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = sTmp

            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            If stSndData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If

            If stSndData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If

            If stSndData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If

            If stSndData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If

            ' Blocks whose flag is off leave the matching track bar and up-down unchanged.
            nTmp = CDec(0.0)
            sTmp2 = 0

            ' Clamp first, then divide by 10 for the up-down. Example: stored -300 with Minimum
            ' -100 shows -10.0.
            If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                sTmp2 = CnfgSnd23Prm.Snd2LowAlrmLim

                If sTmp2 > TrckBr_LowAlrm_Snd3.Maximum Then
                    sTmp2 = TrckBr_LowAlrm_Snd3.Maximum
                End If

                If sTmp2 < TrckBr_LowAlrm_Snd3.Minimum Then
                    sTmp2 = TrckBr_LowAlrm_Snd3.Minimum
                End If

                TrckBr_LowAlrm_Snd3.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_LowAlrm_Snd3.Value = nTmp / 10
            End If

            If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                sTmp2 = CnfgSnd23Prm.Snd2LowWarnLim

                If sTmp2 > TrckBr_LowWarn_Snd3.Maximum Then
                    sTmp2 = TrckBr_LowWarn_Snd3.Maximum
                End If

                If sTmp2 < TrckBr_LowWarn_Snd3.Minimum Then
                    sTmp2 = TrckBr_LowWarn_Snd3.Minimum
                End If

                TrckBr_LowWarn_Snd3.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_LowWarn_Snd3.Value = nTmp / 10

            End If

            If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                sTmp2 = CnfgSnd23Prm.Snd2HighAlrmLim

                If sTmp2 > TrckBr_HighAlrm_Snd3.Maximum Then
                    sTmp2 = TrckBr_HighAlrm_Snd3.Maximum
                End If

                If sTmp2 < TrckBr_HighAlrm_Snd3.Minimum Then
                    sTmp2 = TrckBr_HighAlrm_Snd3.Minimum
                End If

                TrckBr_HighAlrm_Snd3.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_HighAlrm_Snd3.Value = nTmp / 10
            End If


            If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                sTmp2 = CnfgSnd23Prm.Snd2HighWarnLim

                If sTmp2 > TrckBr_HighWarn_Snd3.Maximum Then
                    sTmp2 = TrckBr_HighWarn_Snd3.Maximum
                End If

                If sTmp2 < TrckBr_HighWarn_Snd3.Minimum Then
                    sTmp2 = TrckBr_HighWarn_Snd3.Minimum
                End If

                TrckBr_HighWarn_Snd3.Value = sTmp2
                nTmp = CDec(sTmp2)
                NumUpDwn_HighWarn_Snd3.Value = nTmp / 10
            End If

        Catch ex As Exception
            ' The message is shown only when blnMsgBxPrgOnRun is True.
            If blnMsgBxPrgOnRun = True Then
                MsgBox("SetPageSnd3Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


#End Region

#Region "Display Alarm Limit Channel"

    ''' <summary>
    ''' The type index comes from objSenderChart_Glb.SndTypIx(0), not from the type combo. The
    ''' labels therefore follow whatever type the chart object holds for sender 1.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim sndTypIx1 As Int32
        sndTypIx1 = objSenderChart_Glb.SndTypIx(0)

        ' sensor unit to be displayed
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(sndTypIx1)(0)
        ' SetUnitLblStr returns at least two strings: element 0 feeds the first unit label and
        ' element 1 the second. It is called once for each label.
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(sndTypIx1)(1)
        ' Each label takes the up-down value, already in units after the /10 scaling, and formats
        ' it with CnvrtUnitToUnitStr for the same type index. Limits that are disabled are still
        ' converted and shown.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), sndTypIx1)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), sndTypIx1)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), sndTypIx1)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), sndTypIx1)

    End Sub
    Private Sub Rfrsh_Snd2_ValLbl()
        Dim sndTypIx1 As Int32
        ' Sender 2 uses chart entry 1, matching SndTable slot 1.
        sndTypIx1 = objSenderChart_Glb.SndTypIx(1)

        ' sensor unit to be displayed
        Lbl_AlrmUnit1_Snd2.Text = SetUnitLblStr(sndTypIx1)(0)
        Lbl_AlrmUnit2_Snd2.Text = SetUnitLblStr(sndTypIx1)(1)

        ' Reads the up-downs as they currently stand, whether set by SetPageSnd2Config or changed
        ' afterwards.
        Lbl_Val_LowAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd2.Value), sndTypIx1)
        Lbl_Val_LowWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd2.Value), sndTypIx1)
        Lbl_Val_HighWarn_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd2.Value), sndTypIx1)
        Lbl_Val_HighAlrm_Snd2.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd2.Value), sndTypIx1)

    End Sub
    Private Sub Rfrsh_Snd3_ValLbl()
        Dim sndTypIx1 As Int32
        ' Sender 3 uses chart entry 2.
        sndTypIx1 = objSenderChart_Glb.SndTypIx(2)

        ' sensor unit to be displayed
        Lbl_AlrmUnit1_Snd3.Text = SetUnitLblStr(sndTypIx1)(0)
        Lbl_AlrmUnit2_Snd3.Text = SetUnitLblStr(sndTypIx1)(1)

        ' All four limit labels are formatted with the same sender type index.
        Lbl_Val_LowAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd3.Value), sndTypIx1)
        Lbl_Val_LowWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd3.Value), sndTypIx1)
        Lbl_Val_HighWarn_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd3.Value), sndTypIx1)
        Lbl_Val_HighAlrm_Snd3.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd3.Value), sndTypIx1)

    End Sub

#End Region

End Class
End Namespace
