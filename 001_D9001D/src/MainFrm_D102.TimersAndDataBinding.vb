' Sets up the main form's configuration combo boxes with their item lists and default selections,
' and drives the polling and delay timers. The DataBnd routines fill each tab's combo boxes from
' string tables held in ModBusRam. Most of them catch exceptions without rethrowing, so a failure
' part-way leaves the remaining controls as they were. PollingTimer_Tick reads data, re-arms
' itself, and then either stops polling through SetStopParam or hands control to HandleRequest.
' Delay100ms waits by counting DelayTimer ticks while pumping the message loop.
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

#Region "Scan Timer"
    ''' <summary>
    ''' Stops polling and leaves scan mode; PollingTimer_Tick calls this when PollCancel is set.
    ''' </summary>
    Private Sub SetStopParam()
        'Polling Parameter
        PollingTimer.Enabled = False
        PollStatus = False

        'Scan Flags
        ScanModeActive = False

    End Sub
    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer at MBPollTimeMin milliseconds each. Nothing here ties
    ''' that interval to 100 ms.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' Busy-waits until DelayTimer_Tick brings DelayCount down to 0. For example, ms100cnt = 3
        ' takes three ticks. A count of 0 or less skips the loop entirely.
        While DelayCount > 0
            ' Lets timer ticks and other UI events run during the wait; without it the tick that
            ' decrements DelayCount would never be delivered. Other handlers, PollingTimer_Tick
            ' included, can therefore run before this method returns.
            System.Windows.Forms.Application.DoEvents()
        End While
        ' Stops the timer once the wait ends, so DelayCount is not pushed below 0 by later ticks.
        DelayTimer.Enabled = False
    End Sub
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Counts down the wait started by Delay100ms.
        DelayCount = DelayCount - 1
        ' The timer switches itself off only after the count passes below 0. In the normal path
        ' Delay100ms has already disabled it when the count reached 0.
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A local Byte starts at 0 on every tick, so when bool_ScadaDataCancel is False the status
        ' check below sees 0.
        Dim ReadStatus As Byte

        If bool_ScadaDataCancel Then
            ReadStatus = GetScadaData()
        End If
        ' Statuses 0, 3 and 255 re-arm the timer at a fixed 1200 ms. Any other status leaves
        ' Interval and Enabled unchanged. Example: with bool_ScadaDataCancel False, ReadStatus
        ' stays 0, so the interval becomes 1200.
        If ReadStatus = 0 Or ReadStatus = 3 Or ReadStatus = 255 Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        ' Checked after the re-arm above, so a cancel in the same tick overrides the timer having
        ' just been re-enabled.
        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        ' The timer is stopped before HandleRequest runs inside this tick, and this method does
        ' not restart it.
        If RequestPending Then
            PollingTimer.Stop()
            HandleRequest()
        End If

    End Sub
#End Region

#Region "Config Tab Pages Related"
    ''' <summary>
    ''' Enables the masked text box of a digital input only when its function combo is at index 0;
    ''' every other selection disables it.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged   'DigIN Function 
        Dim CmbBxBuff As System.Windows.Forms.ComboBox, MskdTxtBxBuff As System.Windows.Forms.MaskedTextBox = Nothing
        CmbBxBuff = DirectCast(sender, System.Windows.Forms.ComboBox)

        ' Matches by control name to find the masked text box paired with the combo that raised
        ' the event. All four combos in the Handles clause have a Case here, so MskdTxtBxBuff is
        ' always assigned when the event comes from them.
        Select Case CmbBxBuff.Name

            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                MskdTxtBxBuff = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                MskdTxtBxBuff = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                MskdTxtBxBuff = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                MskdTxtBxBuff = Mskd_TxtBx_Cnfg_DigIN04
        End Select

        If CmbBxBuff.SelectedIndex = 0 Then
            MskdTxtBxBuff.Enabled = True
        Else
            MskdTxtBxBuff.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Gives the general configuration tab its default selections and disables the exercise
    ''' schedule controls. It then refreshes the displayed values. An exception stops the remaining
    ''' assignments without any message being shown.
    ''' </summary>
    Private Sub DataBndConfig()

        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Fills the unit functionality list for the current DeviceType before the rest of the
            ' defaults are applied.
            SetRelatedDataBind()   'Unit Functionality

            'Exercise
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            ' The exercise period and all seven exercise sequences start at index 0 and disabled.
            ' Each sequence has week, day, start time and duration controls.
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False

            'sequence I
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False
            'Sequence II
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False
            'Sequence III
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False
            'Sequence IV
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False
            'Sequence V
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False
            'Sequence VI
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False
            'Sequence VII
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False

            'Mains Connection Type
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The picture is set in the same step as index 0, so image and selection start in
            ' agreement. The same resource is used for the generator connection type.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            'Gens Connection Type
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            ' Action and alarm-level combos for the generator, modem, RS-485 and engine sections
            ' all start at their first entry.
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0

            'Gens Overcurrent Warning (A)
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0

            'Gens Unbalance Warning (A)
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0

            'Modem
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0

            'RS-485
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0

            'ENGINE
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0

            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            'ENGINE-ECU
            'J1939
            CmbBx_EngBrnd_J1939.Items.Clear()
            ' These two lists are cleared before filling, so calling DataBndConfig again does not
            ' duplicate their J1939 entries.
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
            'High air temp
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            'low coolant temp
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            'Refresh Value
            RfrshDisplydVal()

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
#End Region

#Region "DigIN"
    ''' <summary>
    ''' Sets AsciiOnly to False on every masked text box in each digital input configuration tab, so
    ''' the masks also accept non-ASCII characters.
    ''' </summary>
    Private Sub DigInStrASCII()     '''' for all digital input mask
        Dim MkdTxtBx As System.Windows.Forms.MaskedTextBox
        Dim DIGInFrmTbCntrl As New System.Windows.Forms.TabControl()
        Dim DIGINTbPg As System.Windows.Forms.TabPage
        '-----------------------------------------------------------------------------------
        Try
            'To which tab control the textbox belongs
            DIGInFrmTbCntrl = TbCntrl_DigINCnfg
            ' The outer loop runs exactly once.
            For k As Byte = 0 To 0
                ' Assumes the first control of each tab page is the panel that holds the inputs. A
                ' page without controls raises an exception, which ends the scan for the remaining
                ' pages.
                For Each DIGINTbPg In DIGInFrmTbCntrl.TabPages
                    'Each Textbox related to that tab control
                    For Each ctrl As System.Windows.Forms.Control In DIGINTbPg.Controls.Item(0).Controls  '0 beacause panel is the first control in tab
                        If TypeOf ctrl Is MaskedTextBox Then
                            MkdTxtBx = CType(ctrl, MaskedTextBox)
                            MkdTxtBx.AsciiOnly = False
                        End If
                    Next
                Next
            Next
        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combos on the standard digital input tab from ModBusRam tables, choosing the table
    ''' by a fixed substring of each combo's name.
    ''' </summary>
    Private Sub DataBndDigIN()
        Dim ComBoBf As System.Windows.Forms.ComboBox
        ' Only slot 0 is assigned and only slot 0 is read, because the loop below runs for T = 0
        ' alone.
        Dim DigINCntrlTabs(5) As System.Windows.Forms.TabPage
        '---------------------------------------------------------------------------
        Try
            DigINCntrlTabs(0) = TbPg_DigINStd1Cnfg    '' First DIGIN-STD Tab

            For T = 0 To 0  ' counter for each tab

                For Each DigINCnfg As System.Windows.Forms.Control In DigINCntrlTabs(T).Controls.Item(0).Controls   '0 is the panel in each tab

                    '--- DigIN STD  Cnfg COMBO ---
                    If TypeOf DigINCnfg Is System.Windows.Forms.ComboBox Then

                        ' InStr returns a 1-based position or 0, so a non-zero result means the
                        ' name contains the prefix anywhere.
                        If InStr(DigINCnfg.Name, "CmbBx_Cnfg_Fnc_DigIN") <> 0 Then  'all Combobox of DIGIN Std Function , 1-24

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ComBoBf.Items.AddRange(ModBusRam.DigINDefStr)
                            ' Function combos default to index 1, not 0. For the four combos wired
                            ' to CmbBx_Cnfg_DigIN_SelectedIndexChanged, this selection raises that
                            ' handler if they sit on this panel, and the handler then disables
                            ' their masked text boxes.
                            ComBoBf.SelectedIndex = 1

                        ElseIf InStr(DigINCnfg.Name, "CmbBx_Cnfg_Ltch_DigIN") <> 0 Then  'all Combobox of DIGIN Std Latched

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ' Latched, alarm, sample, contact, switch and delay combos take
                            ' InCnfgStr entries 1 to 6 respectively, each starting at index 0.
                            ComBoBf.Items.AddRange(ModBusRam.InCnfgStr(1))
                            ComBoBf.SelectedIndex = 0

                        ElseIf InStr(DigINCnfg.Name, "CmbBx_Cnfg_Alrm_DigIN") <> 0 Then  'all Combobox of DIGIN Std Alarm

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ComBoBf.Items.AddRange(ModBusRam.InCnfgStr(2))
                            ComBoBf.SelectedIndex = 0

                        ElseIf InStr(DigINCnfg.Name, "CmbBx_Cnfg_Smpl_DigIN") <> 0 Then  'all Combobox of DIGIN Std Sample

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ComBoBf.Items.AddRange(ModBusRam.InCnfgStr(3))
                            ComBoBf.SelectedIndex = 0

                        ElseIf InStr(DigINCnfg.Name, "CmbBx_Cnfg_Cntc_DigIN") <> 0 Then  'all Combobox of DIGIN Std Contact Type

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ComBoBf.Items.AddRange(ModBusRam.InCnfgStr(4))
                            ComBoBf.SelectedIndex = 0

                        ElseIf InStr(DigINCnfg.Name, "CmbBx_Cnfg_Swtc_DigIN") <> 0 Then  'all Combobox of DIGIN Std Switch Type

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ComBoBf.Items.AddRange(ModBusRam.InCnfgStr(5))
                            ComBoBf.SelectedIndex = 0

                        ElseIf InStr(DigINCnfg.Name, "CmbBx_Cnfg_IDly_DigIN") <> 0 Then  'all Combobox of DIGIN Std Interrupt Delay

                            ComBoBf = CType(DigINCnfg, ComboBox)
                            ComBoBf.Items.AddRange(ModBusRam.InCnfgStr(6))
                            ComBoBf.SelectedIndex = 0

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("MainFrm_D100/DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "DigOUT"

    ''' <summary>
    ''' Fills the standard digital output function combos and builds AlarmsStringForOutPuts from the
    ''' same four tables.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Dim ComBoBfOut As System.Windows.Forms.ComboBox
        Dim DigOUTCntrlTabs(3) As System.Windows.Forms.TabPage
        Dim DigOutCnfg As System.Windows.Forms.Control
        '---------------------------------------------------------------------------

        Try
            DigOUTCntrlTabs(0) = TbPg_DigOUTStdCnfg    '' First DIGOUT-STD Tab

            ''for AlarmStringData Created in Main 1 
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTWarnDefStr)

            ' The loop runs only for the single tab stored in slot 0.
            For T = 0 To 0    ' counter for each tab
                For Each DigOutCnfg In DigOUTCntrlTabs(T).Controls.Item(0).Controls   '0 is the panel in each tab

                    '--- DigOut STD  Cnfg COMBO ---
                    If TypeOf DigOutCnfg Is System.Windows.Forms.ComboBox Then

                        If InStr(DigOutCnfg.Name, "CmbBx_Cnfg_Fnc_DigOUT") <> 0 Then 'all combobox for DIGOUT Std Function, 1-12
                            ComBoBfOut = CType(DigOutCnfg, ComboBox)
                            ComBoBfOut.Items.AddRange(ModBusRam.DigOUTDefStr)
                            ComBoBfOut.Items.AddRange(ModBusRam.DigOUTShtDwnDefStr)
                            ComBoBfOut.Items.AddRange(ModBusRam.DigOUTLdDmpDefStr)
                            ComBoBfOut.Items.AddRange(ModBusRam.DigOUTWarnDefStr)
                            ComBoBfOut.SelectedIndex = 0
                        End If

                    End If

                Next
            Next

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "Analog Border sender Module"
    ''' <summary>
    ''' Fills the three sender modules' type, alarm type, handling and open-alarm combos and selects
    ''' their first entries. Items are added without clearing, so a second call appends a further
    ''' copy of each list.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            '--- SND-1
            CmbBx_SndTyp_Snd1.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0 'SENDER
            ' SndCnfgStr entries 2, 3 and 4 feed the alarm type, alarm handling and open alarm
            ' combos of every sender.
            CmbBx_AlrmTyp_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0 'Alarm type 
            CmbBx_AlrmHndl_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0 'Alarm Handeling
            CmbBx_OpnAlrm_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0 'open alrm open

            '--- SND-2
            CmbBx_SndTyp_Snd2.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0 'SENDER
            CmbBx_AlrmTyp_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0 'alrm type
            CmbBx_AlrmHndl_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0 'alrm hndl
            CmbBx_OpnAlrm_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0 'open alrm

            '--- SND-3
            CmbBx_SndTyp_Snd3.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0 'sender
            CmbBx_AlrmTyp_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0 'alrm type
            CmbBx_AlrmHndl_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0 ' hndl alrm
            CmbBx_OpnAlrm_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0 'open alrm

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "Miscellaneous"
    ''' <summary>
    ''' Fills the harmonics channel combo and restores the selection stored in HarmChnIx.
    ''' </summary>
    Private Sub DataBndMisc()
        '--- HARMONICS
        Try
            CmbBx_HarmChnIx.Items.AddRange(ModBusRam.HarmLableStr)
            ' If HarmChnIx is outside the list, setting SelectedIndex throws, and the Catch below
            ' swallows it after the items have already been added.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "UserPanel"

    ''' <summary>
    ''' Fills the twelve user page parameter combos from the same list. Each combo's selection is
    ''' restored from its slot in UsrPgPrmIxBuf, slots 0 to 11.
    ''' </summary>
    Private Sub DataBindUsrPg()
        '' -------COMBO BOX FOR UsrPage--------
        Try
            ' Each combo is cleared first, so repeated calls keep exactly one copy of UsrPgPrmStr.
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)

            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)

            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)

            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)

            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)

            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)

            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)

            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)

            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)

            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)

            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)

            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(ModBusRam.UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)

            ' Passes each slot's stored index to SetUsrPgSdwLblIx after all combos are filled. An
            ' out-of-range index earlier throws and skips this step for every slot.
            For m = 0 To 11
                SetUsrPgSdwLblIx(m, UsrPgPrmIxBuf(m))
            Next


        Catch ex As Exception
            If (1 = 0) Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Chooses the unit functionality list by DeviceType. Type 1 uses UntFunct_D7 and types 2 and 4
    ''' use UntFunct_D5.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case 1  '' D7
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0     'choose genset controller
                ' Type 0, and any value without a Case, leaves the current list and selection
                ' untouched.
                Case 0
                Case 2, 4  '' D5, D8
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0     'choose genset controller
            End Select

        Catch ex As Exception
            If (1 = 0) Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Copies the point table of a sender, found by its display name, into SndTable at page
    ''' SndPgIxTmp. Each point becomes a row that holds its key and value as Short.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Dim inputDefIx As Integer = -1
        Dim indexOfDictItem As Integer

        Try

            'Lookup the InputDefnIx of a Sender by seraching for it in the allSenderDict. 
            'Get the index of the sender in the Dictionary Indexed by the SenderdefnIX
            'use this index to access the DictItem  in ListOfSenderValues to get the latestValue for this Sender
            For Each pair_ As KeyValuePair(Of Integer, String) In MainControlModule.allSenderDict

                ' The scan does not stop at a match, so if two senders share a name the last one
                ' enumerated wins.
                If pair_.Value = SndInpTypeStr Then
                    inputDefIx = pair_.Key
                End If

            Next

            ' An unknown name leaves SndTable unchanged.
            If inputDefIx <> -1 Then ''if found

                indexOfDictItem = 0
                ' Rows are written from 0 in the collection's enumeration order. Example: entries
                ' {0:10, 50:20} give rows (0,10) and (50,20). Rows past the last entry keep their
                ' earlier contents.
                For Each pair_ As KeyValuePair(Of Integer, Integer) In MainControlModule.listOfSenderValuesDict(inputDefIx)

                    ' CShort throws on values outside -32768 to 32767, as does a row index past
                    ' SndTable's bounds. The Catch then leaves the rows written so far in place.
                    SndTable(SndPgIxTmp, indexOfDictItem, 0) = CShort(pair_.Key)
                    SndTable(SndPgIxTmp, indexOfDictItem, 1) = CShort(pair_.Value)
                    indexOfDictItem += 1

                Next


            End If


        Catch ex As Exception
            If (1 = 0) Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub
    
#Region "THD GRAPH"
    ''' <summary>
    ''' ScaleIx becomes the Y-axis maximum of the THD chart. The grid step is 5 up to 40 and 10
    ''' above, so 40 gives 8 grid bands and 100 gives 10.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If
    End Sub
#End Region

End Class
End Namespace
