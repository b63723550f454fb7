' Keeps the configuration tree in step with the configuration tab pages, queues device requests
' from buttons, swaps connection diagrams and reopens the sender curve editor. Each tab handler
' maps the selected page name to a fixed child of one top-level node in TrVw_MainConfig, selects
' that node and gives the tree focus, so tree order and page order must agree. The button handlers
' mostly send nothing themselves: they set RequestType, plus CounterResetIndex for resets, then
' raise RequestPending and FastRqstRspns for the request code elsewhere in the class. Most
' handlers do nothing while AllEvntEnb is False; the synchronization tab handler and the read and
' reset buttons do not check it.
#Region "Imports"
Imports System.Net
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Data
Imports System.Media
Imports System.Deployment.Application
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
#End Region

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Event handlers- TabPage SubTabPage Connected"
    ''' <summary>
    ''' Maps the selected Mains tab page to a child of top-level tree node 2 by comparing page
    ''' names. If no page matches, the tree selection stays as it was, but the tree still takes
    ''' focus below. The whole body is skipped while AllEvntEnb is False, so tab changes made by
    ''' code during that window leave the tree alone.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(sender As Object, e As EventArgs)
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_MainsCnfg_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            ' The name is a local despite the Glb suffix, so nothing outside this handler sees it.
            Dim TabPage_str_Glb As String
            ' SelectedTab is Nothing when the tab control has no pages, and reading .Name would
            ' then throw a NullReferenceException; the handlers assume at least one page exists.
            TabPage_str_Glb = TbCntrl_MainsCnfg.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_MainsCnfgCnt.Name) Then '---Contactors
                ' Worked case: choosing the Contactors page gives Nodes.Item(2).Nodes(0), the
                ' first child of the third root node. If the tree's children are reordered or
                ' removed, these fixed indices select the wrong node or throw
                ' ArgumentOutOfRangeException.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_MainsCnfgTmr.Name) Then '---Timers
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_MainsCnfgVolt.Name) Then '---Voltage
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_MainsCnfgFrq.Name) Then '---Frequency
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes(3)
            ElseIf (TabPage_str_Glb = TbPg_MainsCnfgCurr.Name) Then '---Current
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes(4)
            ElseIf (TabPage_str_Glb = TbPg_MainsContactorBlock.Name) Then '---Contactor Block
                ' Contactor Block is the sixth entry, so root node 2 needs at least six children
                ' for this branch.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(2).Nodes(5)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same name-to-node mapping as the Mains handler, against root node 3. The thirteen
    ''' branches run in order from child 0 (Governor/AVR options) to child 12 (Lubricating), so page
    ''' order and tree child order must match one for one.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(sender As Object, e As EventArgs)
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_EngineCnfg_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            Dim TabPage_str_Glb As String
            TabPage_str_Glb = TbCntrl_EngineCnfg.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_EngineCnfgOpt.Name) Then '---GovernorAVR 
                ' Setting SelectedNode raises the TreeView's BeforeSelect and AfterSelect events
                ' when the node changes, so any tree selection logic runs as a result of this tab
                ' change.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgTmr.Name) Then '---Timers
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgSpd.Name) Then '---Speed  
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgMpu.Name) Then '---MPU  
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(3)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgBat.Name) Then '---Battery
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(4)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgChrg.Name) Then '---Charger
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(5)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgCrnk.Name) Then '---Crank 
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(6)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgFuel.Name) Then '---Fuel
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(7)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgCool.Name) Then '---Cooling
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(8)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgFan.Name) Then '---Fan
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(9)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgSrvc.Name) Then '---Service
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(10)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgCan.Name) Then '---Canbus
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(11)
            ElseIf (TabPage_str_Glb = TbPg_EngineCnfgLubricating.Name) Then '---Lubricating
                ' Child index 12 is the highest used here, so root node 3 must have at least 13
                ' children or this line throws.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(3).Nodes(12)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Sender pages map to root node 4, where sender N maps to child N-1. For example, Sender 5
    ''' gives Nodes.Item(4).Nodes(4).
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_SndCnfg_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            Dim TabPage_str_Glb As String
            TabPage_str_Glb = TbCntrl_SndCnfg.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_Snd1Cnfg.Name) Then '---Sender 1 
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_Snd2Cnfg.Name) Then '---Sender 2  
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_Snd3Cnfg.Name) Then '---Sender 3  
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_Snd4Cnfg.Name) Then '---Sender 4 
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(3)
            ElseIf (TabPage_str_Glb = TbPg_Snd5Cnfg.Name) Then '---Sender 5 
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(4)
            ElseIf (TabPage_str_Glb = TbPg_Snd6Cnfg.Name) Then '---Sender 6  
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(5)
            ElseIf (TabPage_str_Glb = TbPg_Snd7Cnfg.Name) Then '---Sender 7 
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(6)
            ElseIf (TabPage_str_Glb = TbPg_Snd8Cnfg.Name) Then '---Sender 8   
                ' Sender 8 is the last branch and uses child 7, so root node 4 needs eight
                ' children.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(4).Nodes(7)
            End If

            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
            '--------------------------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' This tab control has only one mapped page, so every other page name leaves the tree
    ''' selection unchanged before focus moves to the tree.
    ''' </summary>
    Private Sub TbCntrl_AnOutputs_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs)
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_AnOutputs_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            Dim TabPage_str_Glb As String
            TabPage_str_Glb = TbCntrl_AnOutputs.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_AnalogOutputs.Name) Then '---Analog Outputs
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(5).Nodes(0)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Digital input pages map to root node 6: the two standard pages are children 0 and 1, and the
    ''' four extension pages are children 2 to 5, in that order.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_DigINCnfg_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            Dim TabPage_str_Glb As String
            TabPage_str_Glb = TbCntrl_DigINCnfg.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_DigINStd1Cnfg.Name) Then '---Standard 1
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_DigINStd2Cnfg.Name) Then '---Standard 2
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_DigINExt1Cnfg.Name) Then '---Extension 1
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_DigINExt2Cnfg.Name) Then '---Extension 2
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes(3)
            ElseIf (TabPage_str_Glb = TbPg_DigINExt3Cnfg.Name) Then '---Extension 3
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes(4)
            ElseIf (TabPage_str_Glb = TbPg_DigINExt4Cnfg.Name) Then '---Extension 4
                ' Extension 4 uses child 5, the highest index for root node 6.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(6).Nodes(5)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' Digital output pages map to root node 7: standard is child 0, the two extensions are
    ''' children 1 and 2, and LEDs is child 3.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_DigOUTCnfg_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            Dim TabPage_str_Glb As String
            TabPage_str_Glb = TbCntrl_DigOUTCnfg.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_DigOUTStdCnfg.Name) Then '---Standard
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_DigOUTExt1Cnfg.Name) Then '---Extention1 
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_DigOUTExt2Cnfg.Name) Then '---Extention2  
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_DigOUTLedCnfg.Name) Then '---Leds
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(7).Nodes(3)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()

        End If
    End Sub


    ''' <summary>
    ''' Communication pages map to root node 8, with nine branches from child 0 (Option1) to child 8
    ''' (SNMP). The local is declared before the AllEvntEnb check, but it is only read inside it.
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        Dim TabPage_str_Glb As String
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_CommCnfg_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            '----------------------------------------------------------------------------------
            TabPage_str_Glb = TbCntrl_CommCnfg.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_ComCnfgOpt1.Name) Then '---Option1
                ' Worked case: selecting the Email page gives Nodes.Item(8).Nodes(2), the third
                ' child under the communication root.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgOpt2.Name) Then '---Option2
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgEmail.Name) Then '---Email
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgDns.Name) Then '---Dns
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(3)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgGsm.Name) Then '---Gsm
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(4)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgEthr.Name) Then '---Ethernet
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(5)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgRS485.Name) Then '---RS-485
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(6)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgWifi.Name) Then '---Wifi
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(7)
            ElseIf (TabPage_str_Glb = TbPg_ComCnfgSnmp.Name) Then '---Snmp
                ' SNMP is child 8, so root node 8 must have nine children for every page to
                ' resolve.
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(8).Nodes(8)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
        End If
        '-----------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler has no AllEvntEnb check, so it updates the tree and
    ''' moves focus every time the synchronization tab control changes selection. Its pages map to
    ''' root node 9, with ten branches from child 0 to child 9.
    ''' </summary>
    Private Sub TbCntrl_Synchronization_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_Synchronization.SelectedIndexChanged
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_Synchronization_SelectedIndexChanged_1> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        Dim TabPage_str_Glb As String
        ' This read throws if the control has no pages and SelectedTab is Nothing, as in the other
        ' handlers.
        TabPage_str_Glb = TbCntrl_Synchronization.SelectedTab.Name
        '-----------------------------------------------------------------------------------
        If (TabPage_str_Glb = TbPg_NoBrakeTransfer.Name) Then '---NoBreak
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(0)
        ElseIf (TabPage_str_Glb = TbPg_SynchronizationOptions.Name) Then '---Syncronization
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(1)
        ElseIf (TabPage_str_Glb = TbPg_GainOptions.Name) Then '---Gain
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(2)
        ElseIf (TabPage_str_Glb = TbPg_AnalogOutputs.Name) Then '---Analog Output
            ' The page name is compared against TbCntrl_Synchronization's selected tab only, so
            ' this branch can match only when that page belongs to this tab control.
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(3)
        ElseIf (TabPage_str_Glb = TbPg_SoftTransfer.Name) Then '---Soft Transfer
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(4)
        ElseIf (TabPage_str_Glb = TbPg_LoadSharing.Name) Then '---Load Sharing
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(5)
        ElseIf (TabPage_str_Glb = TbPg_PeakLopping.Name) Then '---Peak Lopping
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(6)
        ElseIf (TabPage_str_Glb = TbPg_PowerExport.Name) Then '---Power Export
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(7)
        ElseIf (TabPage_str_Glb = TbPg_G59Protections.Name) Then '---G59Protections
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(8)
        ElseIf (TabPage_str_Glb = TbPg_UpDownPlsOutput.Name) Then '---Up-Down Pulse
            ' Up-Down Pulse is child 9, the highest index for root node 9.
            TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(9).Nodes(9)
        End If
        '-----------------------------------------------------------------------------------
        TrVw_MainConfig.Select()
        '--------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' DC generator pages map to root node 10: options are child 0, rectifier child 1, PID child 2
    ''' and DC alarms child 3.
    ''' </summary>
    Private Sub TbCntrl_DcGenParams_SelectedIndexChanged(ByVal sender As System.Object, _
                                                         ByVal e As System.EventArgs)
        '------------------------------------------------------------------------------------
        '   This procedure <TbCntrl_DcGenParams_SelectedIndexChanged> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (AllEvntEnb = True) Then
            Dim TabPage_str_Glb As String
            TabPage_str_Glb = TbCntrl_DcGenParams.SelectedTab.Name
            '-----------------------------------------------------------------------------------
            If (TabPage_str_Glb = TbPg_DcGensCnfgOpt.Name) Then '---ConfigurationsOPTIONS
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(10).Nodes(0)
            ElseIf (TabPage_str_Glb = TbPg_DcGensCnfgRectifier.Name) Then '---Rectifier
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(10).Nodes(1)
            ElseIf (TabPage_str_Glb = TbPg_DcGensCnfgPID.Name) Then '---PID
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(10).Nodes(2)
            ElseIf (TabPage_str_Glb = TbPg_DcGensCnfgAlrm.Name) Then '---Alarms DC
                TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes.Item(10).Nodes(3)
            End If
            '-----------------------------------------------------------------------------------
            TrVw_MainConfig.Select()
        End If
    End Sub
#End Region

#Region "Event handlers- Button controls PART 2"
    ''' <summary>
    ''' Chooses between writing straight to a file and queueing a request, depending on the scan and
    ''' connection state at the time of the click.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        '------------------------------------------------------------------------------------
        '   This procedure <Btn_WrToFile_Click> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        If (ScanModeActive = True And ConnectStatus = True) Then
            ' The type code is set before the pending flag, so the type is already in place
            ' whenever the pending flag is seen.
            RequestType = 5
            RequestPending = True
            '------------------------------------------------------------------
            FastRqstRspns = True
        Else
            ' Runs synchronously inside the click, so the button handler does not return until
            ' WriteToFile has finished.
            WriteToFile()
            '----------------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' Queues request type 2 with no check of ConnectStatus or ScanModeActive, so the flags are
    ''' raised even when no device is connected.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        '------------------------------------------------------------------------------------
        '   This procedure <Btn_RdFrmDev_Click> ()
        ' //////////////////////////////////////////////////////////////////////////////////////////
        RequestType = 2
        ' RequestPending is raised only after RequestType is set, for the same ordering reason as
        ' in the write button. FastRqstRspns is raised last.
        RequestPending = True
        '------------------------------------------------------------------
        FastRqstRspns = True
        '------------------------------------------------------------------------------------      
    End Sub
#End Region
    '====================================Reset Buttons==============================
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click

        ' Each reset button sets CounterResetIndex before raising a type 6 request, so the request
        ' code can tell which counter to clear. Here the index is 1.
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click

        ' Same reset sequence as the generator run button, with counter index 2.
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        ' Index 4 is used here. The indices set by these buttons are not contiguous (1, 2, 4, 5,
        ' 6, 7, 9, 11, 13), so each button's value must be kept exactly as it is.
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        ' Same reset sequence, with counter index 5.
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        ' Same reset sequence, with counter index 6.
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub


    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click

        ' Same reset sequence, with counter index 7.
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click

        ' Index 9 is used here, two above the first service counter's 7.
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click

        ' Same reset sequence, with counter index 11.
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click

        ' The all-counters button uses index 13. As with the single-counter buttons, a second
        ' click before the request is handled only overwrites CounterResetIndex, so the last click
        ' wins.
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub

#Region "Mains ConnectionType And Gens ConnectionType"
    ''' <summary>
    ''' Shows the wiring diagram for the chosen mains connection type. The combo's item order must
    ''' match these eight cases.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                             ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        '---This Procedure: <CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, e As System.EventArgs>
        If (AllEvntEnb = True) Then

            ' Worked case: index 5 shows CnTyp_3P4WS. Index -1 (no selection) or any index above 7
            ' matches no case, so the picture keeps its previous image.
            Select Case CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
                Case 0  '---2P-3WL1L2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1   '---2P-3WL1L3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2  '---3P-3W
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3  '---3P-3WL1L2CT
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4  '---3P-3WL1L3CT 
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5  '---3P-4WS
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6  '---3P-4WD
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7  '---1P-2W
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same index-to-image table as the mains handler, but for the generator picture box.
    ''' Both Select blocks must change together if connection types are added or reordered.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Gens_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, _
                                                            ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Gens_ConTyp.SelectedIndexChanged
        If (AllEvntEnb = True) Then

            ' An index outside 0 to 7, including -1, leaves PctrBx_Cnfg_Gens_ConTyp unchanged.
            Select Case CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
                Case 0  '---2P-3WL1L2
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1   '---2P-3WL1L3
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2  '---3P-3W
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3  '---3P-3WL1L2CT
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4  '---3P-3WL1L3CT 
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5  '---3P-4WS
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6  '---3P-4WD
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7  '---1P-2W
                    PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If
    End Sub
#End Region

#Region "Edit Graph Points In Sender"

    ''' <summary>
    ''' Opens the shared sender curve dialog on page 0 for sender 1. After the dialog closes, the
    ''' input type combo is rebuilt from the list that matches the sender's section type, and the
    ''' earlier selection is put back. SetMaxValSndCntrl then runs for the same page. The three
    ''' later sender buttons repeat this with page indices 1 to 3.
    ''' </summary>
    Private Sub Btn_Snd1_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd1.Click
        Dim InpTypeCmbBxInx_Int, SndTypeCmbBxInx_Int, SndInpSectnTyp_Int As Integer
        '----------------------------------------------------------------------
        '   This Procedure: <Btn_Snd1_GrphEdit_Click()>
        '----------------------------------------------------------------------
        If (AllEvntEnb = True) Then

            ' The current indices are saved before the dialog opens, because clearing the items
            ' later resets SelectedIndex to -1 and the old value would be lost.
            InpTypeCmbBxInx_Int = CmbBx_InpTyp_Snd1.SelectedIndex
            SndTypeCmbBxInx_Int = CmbBx_SndTyp_Snd1.SelectedIndex
            '---Find The SndInpSectnTyp_Int Is Selected In SndTypeCmbBx: 
            SndInpSectnTyp_Int = FindSelectAnalogInputType(SndTypeCmbBxInx_Int)
            '----------------------------------------------------------------------
            SndPgIx = 0
            ' The page index is zero-based, so sender 1 is 0. It is set on the dialog before
            ' ShowDialog so the dialog opens on this sender.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            ' SndTable is passed to the shared dialog object every time, just before it is shown.
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' ShowDialog is modal and blocks here until the user closes the chart window, so the
            ' rebuild below runs only afterwards.
            objSenderChart_Glb.ShowDialog()
            ' The items are cleared every time, but they are refilled only for section types 0, 1
            ' and 2. Any other value returned by FindSelectAnalogInputType leaves the combo empty.
            CmbBx_InpTyp_Snd1.Items.Clear()
            '-------------------------------------------
            If (SndInpSectnTyp_Int = 0) Then '---Pressures 
                ' The refill uses whatever the pressure list holds once the dialog has closed.
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' Restoring an index of -1 is allowed and means no selection. An index at or above
                ' the new item count throws ArgumentOutOfRangeException. When the value differs
                ' from -1, the combo's SelectedIndexChanged event fires.
                CmbBx_InpTyp_Snd1.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 1) Then '---Temperatures
                CmbBx_InpTyp_Snd1.Items.AddRange(SndTempTypeStrXML.ToArray())
                ' Same restore as the pressure branch, applied to the temperature list.
                CmbBx_InpTyp_Snd1.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 2) Then '---Percentages
                CmbBx_InpTyp_Snd1.Items.AddRange(SndPercTypeStrXML.ToArray())
                ' Same restore again, for the percentage list. The saved index is reused without
                ' any check against the new list length.
                CmbBx_InpTyp_Snd1.SelectedIndex = InpTypeCmbBxInx_Int
                '------------------------------------------------------------------------
            End If
            ' Called after the combo is rebuilt, with the same page index the dialog used, so it
            ' works from the refreshed selection.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with page index 1 and the Snd2 combos.
    ''' </summary>
    Private Sub Btn_Snd2_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd2.Click
        Dim InpTypeCmbBxInx_Int, SndTypeCmbBxInx_Int, SndInpSectnTyp_Int As Integer
        '----------------------------------------------------------------------
        '   This Procedure: <Btn_Snd2_GrphEdit_Click()>
        '----------------------------------------------------------------------
        If (AllEvntEnb = True) Then

            InpTypeCmbBxInx_Int = CmbBx_InpTyp_Snd2.SelectedIndex
            SndTypeCmbBxInx_Int = CmbBx_SndTyp_Snd2.SelectedIndex
            '---Find The SndInpSectnTyp_Int Is Selected In SndTypeCmbBx: 
            SndInpSectnTyp_Int = FindSelectAnalogInputType(SndTypeCmbBxInx_Int)
            '----------------------------------------------------------------------
            SndPgIx = 1
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' Control stays here until the dialog is closed.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd2.Items.Clear()
            '-------------------------------------------
            If (SndInpSectnTyp_Int = 0) Then '---Pressures 

                CmbBx_InpTyp_Snd2.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' The saved index must still be within the rebuilt pressure list's range.
                CmbBx_InpTyp_Snd2.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 1) Then '---Temperatures
                '-----------------------------------------
                CmbBx_InpTyp_Snd2.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 2) Then '---Percentages

                CmbBx_InpTyp_Snd2.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd2.SelectedIndex = InpTypeCmbBxInx_Int
                '------------------------------------------------------------------------
            End If
            ' Called for page 1 after the sender 2 input type has been restored.
            SetMaxValSndCntrl(SndPgIx)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with page index 2 and the Snd3 combos.
    ''' </summary>
    Private Sub Btn_Snd3_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd3.Click
        Dim InpTypeCmbBxInx_Int, SndTypeCmbBxInx_Int, SndInpSectnTyp_Int As Integer
        '----------------------------------------------------------------------
        '   This Procedure: <Btn_Snd3_GrphEdit_Click()>
        '----------------------------------------------------------------------
        If (AllEvntEnb = True) Then

            InpTypeCmbBxInx_Int = CmbBx_InpTyp_Snd3.SelectedIndex
            SndTypeCmbBxInx_Int = CmbBx_SndTyp_Snd3.SelectedIndex
            '---Find The SndInpSectnTyp_Int Is Selected In SndTypeCmbBx: 
            SndInpSectnTyp_Int = FindSelectAnalogInputType(SndTypeCmbBxInx_Int)
            '----------------------------------------------------------------------
            SndPgIx = 2
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' Blocks until the chart dialog is closed.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd3.Items.Clear()
            '-------------------------------------------
            If (SndInpSectnTyp_Int = 0) Then '---Pressures 

                CmbBx_InpTyp_Snd3.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' The restore relies on the rebuilt list having at least as many entries as
                ' before.
                CmbBx_InpTyp_Snd3.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 1) Then '---Temperatures
                '-----------------------------------------
                CmbBx_InpTyp_Snd3.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 2) Then '---Percentages

                CmbBx_InpTyp_Snd3.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd3.SelectedIndex = InpTypeCmbBxInx_Int
                '------------------------------------------------------------------------
            End If
            ' Called for page 2 once the combo has been rebuilt.
            SetMaxValSndCntrl(SndPgIx)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as sender 1, with page index 3 and the Snd4 combos.
    ''' </summary>
    Private Sub Btn_Snd4_GrphEdit_Click(sender As Object, e As EventArgs) Handles Btn_GrphEdit_Snd4.Click
        Dim InpTypeCmbBxInx_Int, SndTypeCmbBxInx_Int, SndInpSectnTyp_Int As Integer
        '----------------------------------------------------------------------
        '   This Procedure: <Btn_Snd4_GrphEdit_Click()>
        '----------------------------------------------------------------------
        If (AllEvntEnb = True) Then
            InpTypeCmbBxInx_Int = CmbBx_InpTyp_Snd4.SelectedIndex
            SndTypeCmbBxInx_Int = CmbBx_SndTyp_Snd4.SelectedIndex
            '---Find The SndInpSectnTyp_Int Is Selected In SndTypeCmbBx: 
            SndInpSectnTyp_Int = FindSelectAnalogInputType(SndTypeCmbBxInx_Int)
            '----------------------------------------------------------------------
            SndPgIx = 3
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTable
            ' Blocks until the chart dialog is closed.
            objSenderChart_Glb.ShowDialog()
            CmbBx_InpTyp_Snd4.Items.Clear()
            '-------------------------------------------
            If (SndInpSectnTyp_Int = 0) Then '---Pressures 

                CmbBx_InpTyp_Snd4.Items.AddRange(SndPresTypeStrXML.ToArray())
                ' -1 restores no selection; an index beyond the list throws.
                CmbBx_InpTyp_Snd4.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 1) Then '---Temperatures
                '-----------------------------------------
                CmbBx_InpTyp_Snd4.Items.AddRange(SndTempTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = InpTypeCmbBxInx_Int
            ElseIf (SndInpSectnTyp_Int = 2) Then '---Percentages

                CmbBx_InpTyp_Snd4.Items.AddRange(SndPercTypeStrXML.ToArray())
                CmbBx_InpTyp_Snd4.SelectedIndex = InpTypeCmbBxInx_Int
                '------------------------------------------------------------------------
            End If
            ' Called for page 3 after the sender 4 input type has been restored.
            SetMaxValSndCntrl(SndPgIx)
        End If

    End Sub
#End Region

End Class
End Namespace
