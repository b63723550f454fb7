' Turns the name of a node in the configuration tree view into a screen change: it picks a page in
' one of nine configuration tab controls and then calls SlctMainTab with a code tied to that tab
' control. The match is made against the Name of nodes read live from TrVw_MainConfig, so the
' tree's node order and each tab control's page order must stay in step. A top-level node opens
' page 0 of its group, just as its first child does.
Option Explicit On
Imports System
Imports System.Management
Imports System.Management.Instrumentation
Imports System.Security.Permissions
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.Serialization.Formatters.Binary
Imports D9001D.Global
Imports D9001D.DT_Logo

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Functions and Subs For Configs"

    ''' <summary>
    ''' NdName is matched against node names, not indexes, so callers pass a node's Name (for
    ''' example from a tree selection event). A name that matches no case falls through the Select
    ''' with no effect: no page is changed and SlctMainTab is not called.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        ' Case expressions are evaluated top to bottom at run time, and the first match wins. If
        ' two nodes share a Name, only the earlier case can fire. Each case indexes Nodes
        ' directly, so a node missing from the tree before the matching case throws
        ' ArgumentOutOfRangeException. Cases after the match are never read.
        Select Case NdName
            'Device Configuration
            Case TrVw_MainConfig.Nodes(0).Name
                ' The sub-page is set before SlctMainTab runs, so the tab control already shows
                ' the right page whatever that call does next. Group g uses code (g + 1) * 10,
                ' here 10 for group 0.
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10)

            ' For a child node at position k, page k is selected. Example: Nodes(0).Nodes(3)
            ' selects page 3 of TbCntrl_DevCnfg and calls SlctMainTab(10). A SelectedIndex past
            ' the tab control's page count would raise ArgumentOutOfRangeException, so each group
            ' needs at least as many pages as the child cases listed for it.
            Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(1).Name
                TbCntrl_DevCnfg.SelectedIndex = 1
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(2).Name
                TbCntrl_DevCnfg.SelectedIndex = 2
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(3).Name
                TbCntrl_DevCnfg.SelectedIndex = 3
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(4).Name
                TbCntrl_DevCnfg.SelectedIndex = 4
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(5).Name
                TbCntrl_DevCnfg.SelectedIndex = 5
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(6).Name
                TbCntrl_DevCnfg.SelectedIndex = 6
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(7).Name
                TbCntrl_DevCnfg.SelectedIndex = 7
                SlctMainTab(10)
            'Generators Configuration
            Case TrVw_MainConfig.Nodes(1).Name
                ' Group 1 maps to TbCntrl_GensCnfg with code 20. It has ten child cases, so that
                ' tab control needs pages 0 to 9.
                TbCntrl_GensCnfg.SelectedIndex = 0
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(0).Name
                TbCntrl_GensCnfg.SelectedIndex = 0
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(1).Name
                TbCntrl_GensCnfg.SelectedIndex = 1
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(2).Name
                TbCntrl_GensCnfg.SelectedIndex = 2
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(3).Name
                TbCntrl_GensCnfg.SelectedIndex = 3
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(4).Name
                TbCntrl_GensCnfg.SelectedIndex = 4
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(5).Name
                TbCntrl_GensCnfg.SelectedIndex = 5
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(6).Name
                TbCntrl_GensCnfg.SelectedIndex = 6
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(7).Name
                TbCntrl_GensCnfg.SelectedIndex = 7
                SlctMainTab(20)
            ' The last two child cases of this group need the ninth and tenth pages of
            ' TbCntrl_GensCnfg. Removing a page without removing its case would make selecting
            ' that node throw.
            Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                TbCntrl_GensCnfg.SelectedIndex = 8
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                TbCntrl_GensCnfg.SelectedIndex = 9
                SlctMainTab(20)
            'Mains Configuration
            Case TrVw_MainConfig.Nodes(2).Name
                ' Group 2 uses TbCntrl_MainsCnfg and code 30. Its six children map to pages 0 to
                ' 5.
                TbCntrl_MainsCnfg.SelectedIndex = 0
                SlctMainTab(30)
            ' Here, as in every group, the child at position 0 and the group node itself both end
            ' on page 0. Both names therefore lead to the same screen.
            Case TrVw_MainConfig.Nodes(2).Nodes(0).Name
                TbCntrl_MainsCnfg.SelectedIndex = 0
                SlctMainTab(30)

            Case TrVw_MainConfig.Nodes(2).Nodes(1).Name
                TbCntrl_MainsCnfg.SelectedIndex = 1
                SlctMainTab(30)
            Case TrVw_MainConfig.Nodes(2).Nodes(2).Name
                TbCntrl_MainsCnfg.SelectedIndex = 2
                SlctMainTab(30)
            Case TrVw_MainConfig.Nodes(2).Nodes(3).Name
                TbCntrl_MainsCnfg.SelectedIndex = 3
                SlctMainTab(30)
            Case TrVw_MainConfig.Nodes(2).Nodes(4).Name
                TbCntrl_MainsCnfg.SelectedIndex = 4
                SlctMainTab(30)
            Case TrVw_MainConfig.Nodes(2).Nodes(5).Name
                TbCntrl_MainsCnfg.SelectedIndex = 5
                SlctMainTab(30)
            'Engine Configuration
            Case TrVw_MainConfig.Nodes(3).Name
                ' Group 3 uses TbCntrl_EngineCnfg and code 40. It is the largest group, with
                ' twelve child cases mapping to pages 0 to 11.
                TbCntrl_EngineCnfg.SelectedIndex = 0
                SlctMainTab(40)

            ' Worked case: a node named like Nodes(3).Nodes(2) selects engine page 2 and calls
            ' SlctMainTab(40).
            Case TrVw_MainConfig.Nodes(3).Nodes(0).Name
                TbCntrl_EngineCnfg.SelectedIndex = 0
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(1).Name
                TbCntrl_EngineCnfg.SelectedIndex = 1
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(2).Name
                TbCntrl_EngineCnfg.SelectedIndex = 2
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(3).Name
                TbCntrl_EngineCnfg.SelectedIndex = 3
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(4).Name
                TbCntrl_EngineCnfg.SelectedIndex = 4
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(5).Name
                TbCntrl_EngineCnfg.SelectedIndex = 5
                SlctMainTab(40)


            ' The pattern continues unchanged past the blank lines: child position equals page
            ' index.
            Case TrVw_MainConfig.Nodes(3).Nodes(6).Name
                TbCntrl_EngineCnfg.SelectedIndex = 6
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(7).Name
                TbCntrl_EngineCnfg.SelectedIndex = 7
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(8).Name
                TbCntrl_EngineCnfg.SelectedIndex = 8
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(9).Name
                TbCntrl_EngineCnfg.SelectedIndex = 9
                SlctMainTab(40)
            ' Children at positions 10 and 11 need TbCntrl_EngineCnfg to hold at least twelve
            ' pages.
            Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                TbCntrl_EngineCnfg.SelectedIndex = 10
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                TbCntrl_EngineCnfg.SelectedIndex = 11
                SlctMainTab(40)
            'Sound Configuration
            Case TrVw_MainConfig.Nodes(4).Name
                ' Group 4 uses TbCntrl_SndCnfg and code 50, with eight child pages, 0 to 7.
                TbCntrl_SndCnfg.SelectedIndex = 0
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(0).Name
                TbCntrl_SndCnfg.SelectedIndex = 0
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(1).Name
                TbCntrl_SndCnfg.SelectedIndex = 1
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(2).Name
                TbCntrl_SndCnfg.SelectedIndex = 2
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(3).Name
                TbCntrl_SndCnfg.SelectedIndex = 3
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(4).Name
                TbCntrl_SndCnfg.SelectedIndex = 4
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(5).Name
                TbCntrl_SndCnfg.SelectedIndex = 5
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(6).Name
                TbCntrl_SndCnfg.SelectedIndex = 6
                SlctMainTab(50)
            Case TrVw_MainConfig.Nodes(4).Nodes(7).Name
                TbCntrl_SndCnfg.SelectedIndex = 7
                SlctMainTab(50)
            'DigIN Configuration
            Case TrVw_MainConfig.Nodes(5).Name
                ' Group 5 uses TbCntrl_DigINCnfg and code 60, with six child pages, 0 to 5.
                TbCntrl_DigINCnfg.SelectedIndex = 0
                SlctMainTab(60)

            Case TrVw_MainConfig.Nodes(5).Nodes(0).Name
                TbCntrl_DigINCnfg.SelectedIndex = 0
                SlctMainTab(60)
            Case TrVw_MainConfig.Nodes(5).Nodes(1).Name
                TbCntrl_DigINCnfg.SelectedIndex = 1
                SlctMainTab(60)
            Case TrVw_MainConfig.Nodes(5).Nodes(2).Name
                TbCntrl_DigINCnfg.SelectedIndex = 2
                SlctMainTab(60)
            Case TrVw_MainConfig.Nodes(5).Nodes(3).Name
                TbCntrl_DigINCnfg.SelectedIndex = 3
                SlctMainTab(60)
            Case TrVw_MainConfig.Nodes(5).Nodes(4).Name
                TbCntrl_DigINCnfg.SelectedIndex = 4
                SlctMainTab(60)
            Case TrVw_MainConfig.Nodes(5).Nodes(5).Name
                TbCntrl_DigINCnfg.SelectedIndex = 5
                SlctMainTab(60)
            'DigOUT Configuration
            Case TrVw_MainConfig.Nodes(6).Name
                ' Group 6 uses TbCntrl_DigOUTCnfg and code 70. It is the smallest group, with four
                ' child pages, 0 to 3.
                TbCntrl_DigOUTCnfg.SelectedIndex = 0
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(0).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 0
                SlctMainTab(70)
            Case TrVw_MainConfig.Nodes(6).Nodes(1).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 1
                SlctMainTab(70)
            Case TrVw_MainConfig.Nodes(6).Nodes(2).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 2
                SlctMainTab(70)
            Case TrVw_MainConfig.Nodes(6).Nodes(3).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 3
                SlctMainTab(70)
            'Comms Configuration
            Case TrVw_MainConfig.Nodes(7).Name
                ' Group 7 uses TbCntrl_CommCnfg and code 80, with eight child pages, 0 to 7.
                TbCntrl_CommCnfg.SelectedIndex = 0
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(0).Name
                TbCntrl_CommCnfg.SelectedIndex = 0
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(1).Name
                TbCntrl_CommCnfg.SelectedIndex = 1
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(2).Name
                TbCntrl_CommCnfg.SelectedIndex = 2
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(3).Name
                TbCntrl_CommCnfg.SelectedIndex = 3
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(4).Name
                TbCntrl_CommCnfg.SelectedIndex = 4
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(5).Name
                TbCntrl_CommCnfg.SelectedIndex = 5
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(6).Name
                TbCntrl_CommCnfg.SelectedIndex = 6
                SlctMainTab(80)
            Case TrVw_MainConfig.Nodes(7).Nodes(7).Name
                TbCntrl_CommCnfg.SelectedIndex = 7
                SlctMainTab(80)
            'Synchonization
            Case TrVw_MainConfig.Nodes(8).Name
                ' Group 8 uses TbCntrl_Synchronization and code 90. It is the last group read from
                ' the tree. A tenth top-level node would need a new block here; without one, its
                ' name matches nothing.
                TbCntrl_Synchronization.SelectedIndex = 0
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(0).Name
                TbCntrl_Synchronization.SelectedIndex = 0
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(1).Name
                TbCntrl_Synchronization.SelectedIndex = 1
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(2).Name
                TbCntrl_Synchronization.SelectedIndex = 2
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(3).Name
                TbCntrl_Synchronization.SelectedIndex = 3
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(4).Name
                TbCntrl_Synchronization.SelectedIndex = 4
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(5).Name
                TbCntrl_Synchronization.SelectedIndex = 5
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(6).Name
                TbCntrl_Synchronization.SelectedIndex = 6
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(7).Name
                TbCntrl_Synchronization.SelectedIndex = 7
                SlctMainTab(90)
            ' Child positions 8 and 9 select pages 8 and 9. TbCntrl_Synchronization therefore
            ' needs at least ten pages.
            Case TrVw_MainConfig.Nodes(8).Nodes(8).Name
                TbCntrl_Synchronization.SelectedIndex = 8
                SlctMainTab(90)
            ' This is the final case. A name reaching past it, including any child added after
            ' position 9 in this group, leaves the screen as it was.
            Case TrVw_MainConfig.Nodes(8).Nodes(9).Name
                TbCntrl_Synchronization.SelectedIndex = 9
                SlctMainTab(90)
        End Select
    End Sub

#End Region

End Class
End Namespace
