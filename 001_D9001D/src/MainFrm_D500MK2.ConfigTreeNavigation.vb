' Maps a selection in the configuration tree view TrVw_MainConfig to the matching configuration
' page. RefreshTrVwCnfg receives a node name and finds which node in the first two levels of the
' tree has that name. It then sets the page of that group's inner tab control and passes the
' group's main tab number to SlctMainTab. Position in the tree alone decides the result: top-level
' node k gives tab number (k + 1) * 10, child j gives inner page j, and a group node gives page 0
' like its first child. Because matching is by Name, node names must stay unique and the tree
' layout must stay in step with the page order of each inner tab control.
Imports System.Threading.Thread
Imports System.IO.Ports
Imports D9001D.Helpers
Imports D9001D.DK_MBTypes
Imports D9001D.CommonVariables
Imports D9001D.General

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

#Region " Configuration Windows Control "

    ''' <summary>
    ''' Takes the Name of a tree node rather than the node itself. A name that matches none of the
    ''' cases leaves both the inner tab controls and the main tab as they were. The tree must hold
    ''' at least the eleven top-level nodes and the children referenced below. Each case reads
    ''' TrVw_MainConfig.Nodes by position, and an index at or past a collection's Count throws
    ''' ArgumentOutOfRangeException once evaluation reaches that case.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)

        ' Select Case tests the cases from top to bottom and runs only the first match. If two
        ' nodes share a name, the one listed earlier wins; for example, a child of node 0 would
        ' shadow a same-named node in group 3. The case values are read from the tree on every
        ' call, so renaming a node at run time changes what matches.
        Select Case NdName

            ' Group 0 is device configuration. The group node and its first child both land on
            ' page 0 of TbCntrl_DevCnfg with main tab 10, so selecting either shows the same
            ' screen.
            Case TrVw_MainConfig.Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10)

            ' Children 0 to 8 of group 0 map one-to-one onto pages 0 to 8. Inserting a tree node
            ' here without adding a tab page at the same position shifts every later child onto
            ' the wrong page.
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

            Case TrVw_MainConfig.Nodes(0).Nodes(8).Name
                TbCntrl_DevCnfg.SelectedIndex = 8
                SlctMainTab(10)

            ' Group 1 uses TbCntrl_GensCnfg and main tab 20, which matches (1 + 1) * 10; it has
            ' ten children, 0 to 9.
            Case TrVw_MainConfig.Nodes(1).Name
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

            Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                TbCntrl_GensCnfg.SelectedIndex = 8
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                TbCntrl_GensCnfg.SelectedIndex = 9
                SlctMainTab(20)

            ' The group node and the six children of node 2 open pages 0 to 5 of TbCntrl_MainsCnfg
            ' under main tab 30.
            Case TrVw_MainConfig.Nodes(2).Name
                TbCntrl_MainsCnfg.SelectedIndex = 0
                SlctMainTab(30)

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

            ' Group 3 is the largest, with children 0 to 12 on TbCntrl_EngineCnfg and main tab 40.
            Case TrVw_MainConfig.Nodes(3).Name
                TbCntrl_EngineCnfg.SelectedIndex = 0
                SlctMainTab(40)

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

            ' Worked case: a name equal to Nodes(3).Nodes(10).Name passes the 39 earlier cases
            ' without a match and matches here. It then sets TbCntrl_EngineCnfg to page 10 and
            ' calls SlctMainTab(40).
            Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                TbCntrl_EngineCnfg.SelectedIndex = 10
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                TbCntrl_EngineCnfg.SelectedIndex = 11
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(12).Name
                TbCntrl_EngineCnfg.SelectedIndex = 12
                SlctMainTab(40)

            ' Group 4 sends TbCntrl_SndCnfg to page 0 with main tab 50, and its children 0 to 7
            ' follow.
            Case TrVw_MainConfig.Nodes(4).Name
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

            ' Group 5 has a single child, so its group node and child 0 are the only two entries
            ' for TbCntrl_AnOutputs and main tab 60. A second child added to the tree would match
            ' no case and leave the display unchanged.
            Case TrVw_MainConfig.Nodes(5).Name
                TbCntrl_AnOutputs.SelectedIndex = 0
                SlctMainTab(60)

            Case TrVw_MainConfig.Nodes(5).Nodes(0).Name
                TbCntrl_AnOutputs.SelectedIndex = 0
                SlctMainTab(60)

            ' Group 6 maps onto TbCntrl_DigINCnfg with main tab 70 and children 0 to 5.
            Case TrVw_MainConfig.Nodes(6).Name
                TbCntrl_DigINCnfg.SelectedIndex = 0
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(0).Name
                TbCntrl_DigINCnfg.SelectedIndex = 0
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(1).Name
                TbCntrl_DigINCnfg.SelectedIndex = 1
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(2).Name
                TbCntrl_DigINCnfg.SelectedIndex = 2
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(3).Name
                TbCntrl_DigINCnfg.SelectedIndex = 3
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(4).Name
                TbCntrl_DigINCnfg.SelectedIndex = 4
                SlctMainTab(70)

            Case TrVw_MainConfig.Nodes(6).Nodes(5).Name
                TbCntrl_DigINCnfg.SelectedIndex = 5
                SlctMainTab(70)

            ' Group 7 maps onto TbCntrl_DigOUTCnfg with main tab 80 and has only four children, 0
            ' to 3.
            Case TrVw_MainConfig.Nodes(7).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 0
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(0).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 0
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(1).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 1
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(2).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 2
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(3).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 3
                SlctMainTab(80)

            ' Group 8 maps onto TbCntrl_CommCnfg with main tab 90 and children 0 to 8.
            Case TrVw_MainConfig.Nodes(8).Name
                TbCntrl_CommCnfg.SelectedIndex = 0
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(0).Name
                TbCntrl_CommCnfg.SelectedIndex = 0
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(1).Name
                TbCntrl_CommCnfg.SelectedIndex = 1
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(2).Name
                TbCntrl_CommCnfg.SelectedIndex = 2
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(3).Name
                TbCntrl_CommCnfg.SelectedIndex = 3
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(4).Name
                TbCntrl_CommCnfg.SelectedIndex = 4
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(5).Name
                TbCntrl_CommCnfg.SelectedIndex = 5
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(6).Name
                TbCntrl_CommCnfg.SelectedIndex = 6
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(7).Name
                TbCntrl_CommCnfg.SelectedIndex = 7
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(8).Name
                TbCntrl_CommCnfg.SelectedIndex = 8
                SlctMainTab(90)

            ' The synchronisation group, top-level node 9, opens main tab 100, following the
            ' same step of 10 per top-level node as the other groups.
            Case TrVw_MainConfig.Nodes(9).Name
                TbCntrl_Synchronization.SelectedIndex = 0
                SlctMainTab(100)

            ' The ten children of node 9 open pages 0 to 9 of TbCntrl_Synchronization, the same
            ' count as group 1.
            Case TrVw_MainConfig.Nodes(9).Nodes(0).Name
                TbCntrl_Synchronization.SelectedIndex = 0
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(1).Name
                TbCntrl_Synchronization.SelectedIndex = 1
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(2).Name
                TbCntrl_Synchronization.SelectedIndex = 2
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(3).Name
                TbCntrl_Synchronization.SelectedIndex = 3
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(4).Name
                TbCntrl_Synchronization.SelectedIndex = 4
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(5).Name
                TbCntrl_Synchronization.SelectedIndex = 5
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(6).Name
                TbCntrl_Synchronization.SelectedIndex = 6
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(7).Name
                TbCntrl_Synchronization.SelectedIndex = 7
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(8).Name
                TbCntrl_Synchronization.SelectedIndex = 8
                SlctMainTab(100)

            Case TrVw_MainConfig.Nodes(9).Nodes(9).Name
                TbCntrl_Synchronization.SelectedIndex = 9
                SlctMainTab(100)

            ' Group 10 is the last one handled. Node 10 and its children 0 to 3 drive
            ' TbCntrl_DcGenParams under main tab 110, the highest number passed to SlctMainTab. A
            ' twelfth top-level node would match nothing here.
            Case TrVw_MainConfig.Nodes(10).Name
                TbCntrl_DcGenParams.SelectedIndex = 0
                SlctMainTab(110)

            Case TrVw_MainConfig.Nodes(10).Nodes(0).Name
                TbCntrl_DcGenParams.SelectedIndex = 0
                SlctMainTab(110)

            Case TrVw_MainConfig.Nodes(10).Nodes(1).Name
                TbCntrl_DcGenParams.SelectedIndex = 1
                SlctMainTab(110)

            Case TrVw_MainConfig.Nodes(10).Nodes(2).Name
                TbCntrl_DcGenParams.SelectedIndex = 2
                SlctMainTab(110)

            ' Child 3 of node 10 gives page 3 and main tab 110. There is no Case Else, so a name
            ' not matched by this point runs no code.
            Case TrVw_MainConfig.Nodes(10).Nodes(3).Name
                TbCntrl_DcGenParams.SelectedIndex = 3
                SlctMainTab(110)

        End Select
    End Sub

#End Region

End Class
End Namespace
