' Drives the form's polling and delay timers and fills the configuration combo boxes from the
' ModBusRam string tables. PollingTimer_Tick reads SCADA data when bool_ScadaDataCancel is set,
' re-arms itself after a failed read, and hands control to SetStopParam or HandleRequest depending
' on the PollCancel and RequestPending flags. Delay100ms blocks by pumping messages until
' DelayTimer_Tick counts DelayCount down to zero. The DataBnd routines load item lists, choose
' default indices and enable or disable dependent controls. DataBndConfig calls SetRelatedDataBind
' before its other defaults and RfrshDisplydVal after them.
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Security
Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D.MainControlModule

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Private Methods"

    ''' <summary>
    ''' Puts the form into its stopped state: no more polling ticks, and both the poll-status and
    ''' scan-mode flags are cleared.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Blocks the caller for ms100cnt ticks of DelayTimer, each tick MBPollTimeMin long.
    ''' Application.DoEvents keeps the message loop running, so DelayTimer_Tick can decrement the
    ''' count, and other event handlers such as PollingTimer_Tick may also run during the wait. With
    ''' ms100cnt = 3, three ticks bring DelayCount to 0 and the loop exits. A value of 0 or less
    ''' returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            Application.DoEvents()
        End While
        ' The loop exits when DelayCount reaches 0, before the handler's own below-zero shutdown
        ' runs, so the timer is switched off here.
        DelayTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Counts down the wait started by Delay100ms. The timer disables itself only once the count
    ''' drops below zero, which covers ticks that arrive after the waiting loop has already
    ''' finished.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs one polling cycle. The three flag checks run in order, and each can override the one
    ''' before it.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick

        ' RtnVal is a Byte that starts at 0. When no read is made, it stays 0 and takes the retry
        ' branch below.
        Dim RtnVal As Byte

        If bool_ScadaDataCancel = True Then
            RtnVal = GetScadaData()
        End If

        ' Return codes 0, 3 and &HFF count as a failed read. The timer is re-armed with a 1200 ms
        ' interval, so the read is tried again on the next tick. Any other code leaves the
        ' interval unchanged.
        If RtnVal = 0 Or _
               RtnVal = 3 Or _
               RtnVal = &HFF Then 'TimeOut occured during Modbus Read  
            'RETRY READ
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        ' Runs after the retry step, so a cancel request wins over the re-arm just made.
        If PollCancel = True Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        ' The timer is stopped before HandleRequest, so no poll tick runs while the request is
        ' served. This handler does not restart the timer afterwards.
        If RequestPending = True Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

#End Region

#Region "Data Bind Sub For CmbBx,Msktx, DtTm and Label"

    ''' <summary>
    ''' Shared handler for the eight digital-input function combos. It finds the masked text box
    ''' paired with the combo that raised the event. Selecting index 0 allows text entry in that
    ''' box, and any other index locks it. Because DataBndDigIN sets these combos to index 1, their
    ''' boxes start disabled.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged
        Dim cmbBx As ComboBox
        Dim MkTxBx As MaskedTextBox = Nothing
        cmbBx = CType(sender, ComboBox)
        Select Case cmbBx.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                MkTxBx = Mskd_TxtBx_Cnfg_DigIN08
        End Select
        If cmbBx.SelectedIndex = 0 Then
            MkTxBx.Enabled = True
        Else
            MkTxBx.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets factory defaults on the configuration page. Each listed combo goes to index 0, and the
    ''' controls for all seven exercise slots are disabled. If any step throws, the rest is skipped
    ''' without a message, because the MsgBox branch is guarded by False.
    ''' </summary>
    Private Sub DataBndConfig()
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0
            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Fills the unit-functionality list for the current DeviceType before the remaining
            ' defaults are applied.
            SetRelatedDataBind()
            ChckBx_Cnfg_MdExrOnLd.Enabled = False
            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False
            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False
            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False
            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False
            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False
            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False
            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False
            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False

            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The default connection-type index 0 is paired with this picture, which keeps the
            ' diagram in step with the combo for mains and generator.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0
            CmbBx_PolNum_Rpm.SelectedIndex = 0
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0


            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            ' The J1939 lists are cleared before being refilled, so repeated calls do not
            ' duplicate items. The index is set only after both lists are loaded.
            CmbBx_EngBrnd_J1939.Items.Clear()
            CmbBx_EngBrnd_J1939.Items.AddRange(ModBusRam.J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(ModBusRam.J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0
            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0

            ' Runs last, after every default above is in place.
            RfrshDisplydVal()
        Catch ex As Exception
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Walks every tab page of TbCntrl_DigINCnfg and turns off AsciiOnly on each masked text box
    ''' inside the page's first child container. Each page must have at least one child control. A
    ''' page without one throws, and the walk stops silently at that point.
    ''' </summary>
    Private Sub DigInStrASCII() '----Disable ASCII filter before setting values
        Try
            Dim ct As Control
            Dim DgIncnT As Byte
            Dim MKBX As MaskedTextBox
            Dim TbCnt As TabControl
            Dim pg As TabPage
            TbCnt = New TabControl
            TbCnt = TbCntrl_DigINCnfg
            DgIncnT = 0
            For Each pg In TbCnt.TabPages
                For Each ct In pg.Controls(0).Controls
                    If TypeOf (ct) Is MaskedTextBox Then
                        MKBX = CType(ct, MaskedTextBox)
                        MKBX.AsciiOnly = False
                    End If
                Next
            Next
        Catch ex As Exception
            If False Then
                MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the item lists of the digital-input combos on the standard page and four extension
    ''' pages. It works through each page's first child container.
    ''' </summary>
    Private Sub DataBndDigIN()
        Try
            Dim ct As Control
            Dim DigInCmbx As ComboBox
            Dim TbPageSet() As TabPage
            ReDim TbPageSet(5)
            TbPageSet(0) = TbPg_DigINStd1Cnfg
            TbPageSet(1) = TbPg_DigINExt1Cnfg
            TbPageSet(2) = TbPg_DigINExt2Cnfg
            TbPageSet(3) = TbPg_DigINExt3Cnfg
            TbPageSet(4) = TbPg_DigINExt4Cnfg
            'Appear the DigInCnfg Tabs
            For DgIncnT As Integer = 0 To 4
                ' Each combo is matched by a name substring. InStr returns 0 when the text is
                ' absent, and 0 equals Nothing for an Integer, so a branch runs only when the name
                ' contains the prefix.
                For Each ct In TbPageSet(DgIncnT).Controls(0).Controls
                    If TypeOf (ct) Is ComboBox Then
                        If InStr(ct.Name, "CmbBx_Cnfg_Fnc_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            ' Function combos default to index 1 while the others default to 0.
                            ' Setting the index fires the SelectedIndexChanged handler above for
                            ' the eight combos it covers. Items are appended without Clear, so a
                            ' second run repeats them.
                            DigInCmbx.Items.AddRange(ModBusRam.DigINDefStr)
                            DigInCmbx.SelectedIndex = 1
                        ElseIf InStr(ct.Name, "CmbBx_Cnfg_Ltch_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            DigInCmbx.Items.AddRange(ModBusRam.InCnfgStr(1))
                            DigInCmbx.SelectedIndex = 0
                        ElseIf InStr(ct.Name, "CmbBx_Cnfg_Alrm_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            DigInCmbx.Items.AddRange(ModBusRam.InCnfgStr(2))
                            DigInCmbx.SelectedIndex = 0
                        ElseIf InStr(ct.Name, "CmbBx_Cnfg_Smpl_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            DigInCmbx.Items.AddRange(ModBusRam.InCnfgStr(3))
                            DigInCmbx.SelectedIndex = 0
                        ElseIf InStr(ct.Name, "CmbBx_Cnfg_Cntc_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            DigInCmbx.Items.AddRange(ModBusRam.InCnfgStr(4))
                            DigInCmbx.SelectedIndex = 0
                        ElseIf InStr(ct.Name, "CmbBx_Cnfg_Swtc_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            DigInCmbx.Items.AddRange(ModBusRam.InCnfgStr(5))
                            DigInCmbx.SelectedIndex = 0
                        ElseIf InStr(ct.Name, "CmbBx_Cnfg_IDly_DigIN") <> Nothing Then
                            DigInCmbx = CType(ct, ComboBox)
                            DigInCmbx.Items.AddRange(ModBusRam.InCnfgStr(6))
                            DigInCmbx.SelectedIndex = 0
                        End If
                    End If
                Next ct
            Next DgIncnT
        Catch ex As Exception
            If False Then
                MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gives every digital-output function combo on the three output pages the same concatenated
    ''' list of definitions: general, shutdown, load dump and warning, in that order.
    ''' </summary>
    Private Sub DataBndDigOUT()
        Try
            Dim ct As Control
            Dim DigOUTcmbx As ComboBox
            Dim TbPageSet() As TabPage
            ReDim TbPageSet(3)
            TbPageSet(0) = TbPg_DigOUTStdCnfg
            TbPageSet(1) = TbPg_DigOUTExt1Cnfg
            TbPageSet(2) = TbPg_DigOUTExt2Cnfg

            ' AlarmsStringForOutPuts is built from the same four tables in the same order as each
            ' combo's items, so a combo's SelectedIndex points to the matching entry in this list.
            ' It is appended to, not cleared.
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTShtDwnDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTLdDmpDefStr)
            AlarmsStringForOutPuts.AddRange(ModBusRam.DigOUTWarnDefStr)

            'Appear the DigOutCnfg Tabs
            For DgOutcnT As Integer = 0 To 2
                For Each ct In TbPageSet(DgOutcnT).Controls(0).Controls
                    If TypeOf (ct) Is ComboBox Then
                        If InStr(ct.Name, "CmbBx_Cnfg_Fnc_DigOUT") <> Nothing Then
                            DigOUTcmbx = CType(ct, ComboBox)
                            DigOUTcmbx.Items.AddRange(ModBusRam.DigOUTDefStr)
                            DigOUTcmbx.Items.AddRange(ModBusRam.DigOUTShtDwnDefStr)
                            DigOUTcmbx.Items.AddRange(ModBusRam.DigOUTLdDmpDefStr)
                            DigOUTcmbx.Items.AddRange(ModBusRam.DigOUTWarnDefStr)
                            DigOUTcmbx.SelectedIndex = 0
                        End If
                    End If
                Next ct
            Next DgOutcnT
        Catch ex As Exception
            If False Then
                MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the three sender input blocks. Each block's type combo gets the sender names, and its
    ''' alarm type, alarm handling and open-circuit alarm combos get SndCnfgStr entries 2, 3 and 4.
    ''' Every combo defaults to index 0, and the lists are appended without clearing.
    ''' </summary>
    Private Sub DataBndAnIN()
        Try
            'Sender 
            CmbBx_SndTyp_Snd1.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd1.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd1.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd1.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd1.SelectedIndex = 0
            CmbBx_SndTyp_Snd2.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd2.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd2.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd2.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd2.SelectedIndex = 0
            CmbBx_SndTyp_Snd3.Items.AddRange(ModBusRam.SenderNameStr)
            CmbBx_SndTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmTyp_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(2))
            CmbBx_AlrmTyp_Snd3.SelectedIndex = 0
            CmbBx_AlrmHndl_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(3))
            CmbBx_AlrmHndl_Snd3.SelectedIndex = 0
            CmbBx_OpnAlrm_Snd3.Items.AddRange(ModBusRam.SndCnfgStr(4))
            CmbBx_OpnAlrm_Snd3.SelectedIndex = 0
        Catch ex As Exception
            If False Then
                MsgBox("DataBndAnIN() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the harmonic channel labels and restores the stored HarmChnIx selection. An index
    ''' outside the list throws and ends the routine silently.
    ''' </summary>
    Private Sub DataBndMisc()
        Try
            'HarmonicObj
            CmbBx_HarmChnIx.Items.AddRange(ModBusRam.HarmLableStr)
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If False Then
                MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the twelve user-page parameter combos from UsrPgPrmStr and restores each selection
    ''' from UsrPgPrmIxBuf, entries 0 to 11. The lists are cleared first, so the routine can be
    ''' repeated.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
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

            ' Syncs the shadow-label index for each of the twelve slots with its stored selection.
            ' Any earlier index that is out of range throws first, and then none of these calls
            ' run.
            For i As Integer = 0 To 11
                SetUsrPgSdwLblIx(i, UsrPgPrmIxBuf(i))
            Next
        Catch ex As Exception
            If False Then
                MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the unit-functionality list by DeviceType: 1 uses UntFunct_D7, and 2 or 3 use
    ''' UntFunct_D5. With 0 or any other value, the combo keeps whatever it already holds.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case 0
                Case 1
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case 2, 3
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(ModBusRam.UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select
        Catch ex As Exception
            If False Then
                MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Finds the sender key whose name equals SndInpTypeStr. If several keys share the name, the
    ''' last one enumerated wins.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Try
            Dim SndInpTypeIx As Integer = -1
            For Each item As KeyValuePair(Of Integer, String) In allSenderDict
                If item.Value = SndInpTypeStr Then
                    SndInpTypeIx = item.Key
                End If
            Next

            ' When no name matches, SndTable is left untouched. Otherwise the key/value pairs are
            ' written in enumeration order into rows 0, 1, 2 and so on of page SndPgIxTmp. Rows
            ' past the pair count keep their old contents.
            If SndInpTypeIx <> -1 Then
                Dim checkCnt As Integer = 0
                For Each item As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(SndInpTypeIx)
                    ' CShort throws OverflowException for numbers outside -32768 to 32767. The
                    ' exception is caught silently and stops the copy part way through.
                    SndTable(SndPgIxTmp, checkCnt, 0) = CShort(item.Key)
                    SndTable(SndPgIxTmp, checkCnt, 1) = CShort(item.Value)
                    checkCnt += 1
                Next
            End If
            Exit Sub
        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & ControlChars.CrLf & ex.Message, _
                                MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses ScaleIx directly as the Y-axis maximum of the THD chart. Scales up to 40 get a grid
    ''' line every 5 units, and larger ones every 10. For example, 40 gives 8 divisions and 100
    ''' gives 10.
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
