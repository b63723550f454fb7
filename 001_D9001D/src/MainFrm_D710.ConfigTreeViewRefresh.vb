' Turns a node name from the main configuration tree into a page selection, so picking a node in
' the tree brings up the matching page of the form. RefreshTrVwCnfg is the only method here. It
' compares the name against the nine top-level nodes of TrVw_MainConfig and their children. On a
' match it first sets the sub-tab control that belongs to that top-level node, then calls
' SlctMainTab with a code for the group. The only state it touches is the tree's current node
' names and the SelectedIndex of the nine sub-tab controls.
Imports System.IO.Ports
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NdName is matched against node names read live from the tree, so renaming or reordering
    ''' nodes changes the mapping without any edit here. A name that matches no case falls through
    ''' the Select Case, and nothing is selected or switched.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        ' Visual Basic evaluates the Case expressions top to bottom until one matches. If two
        ' nodes share a name, the earlier case wins. Every Case before the match indexes into
        ' TrVw_MainConfig.Nodes. If the tree has fewer nodes at a position that is evaluated, the
        ' TreeNodeCollection indexer throws ArgumentOutOfRangeException. So the tree must hold at
        ' least every node position reached before the match.
        Select Case NdName

            ' Each top-level node selects the same sub-tab as its first child, index 0. Clicking a
            ' group header therefore opens that group's first page.
            Case TrVw_MainConfig.Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10)
            ' Child position n under a top-level node maps to SelectedIndex n of that group's tab
            ' control. For example, Nodes(0).Nodes(6) selects page 6 of TbCntrl_DevCnfg. The
            ' sub-tab is set before SlctMainTab is called.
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


            ' The group code passed to SlctMainTab is the top-level position plus one, times ten.
            ' Here Nodes(1) gives (1 + 1) * 10 = 20 and pairs with TbCntrl_GensCnfg.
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
            ' The group under Nodes(1) has ten children, positions 0 through 9. Positions 8 and 9
            ' map to sub-tab indices 8 and 9.
            Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                TbCntrl_GensCnfg.SelectedIndex = 8
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                TbCntrl_GensCnfg.SelectedIndex = 9
                SlctMainTab(20)

            ' The group under Nodes(2) drives TbCntrl_MainsCnfg with code 30 and covers six
            ' children, positions 0 through 5.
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

            ' The group under Nodes(3) is the largest, with twelve children, positions 0 through
            ' 11. It drives TbCntrl_EngineCnfg with code 40. For example, Nodes(3).Nodes(5) sets
            ' SelectedIndex 5 and calls SlctMainTab(40).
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
            ' Positions 10 and 11 are reached only if the earlier cases have not matched. That
            ' also means every earlier node position in the tree had to exist.
            Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                TbCntrl_EngineCnfg.SelectedIndex = 10
                SlctMainTab(40)
            Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                TbCntrl_EngineCnfg.SelectedIndex = 11
                SlctMainTab(40)

            ' The group under Nodes(4) has eight children, positions 0 through 7. It sets
            ' TbCntrl_SndCnfg and passes code 50, following the same position-plus-one-times-ten
            ' rule.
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

            ' The group under Nodes(5) drives TbCntrl_DigINCnfg with code 60 and covers six
            ' children, positions 0 through 5.
            Case TrVw_MainConfig.Nodes(5).Name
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

            ' The group under Nodes(6) is the smallest, with four children, positions 0 through 3.
            ' It drives TbCntrl_DigOUTCnfg with code 70.
            Case TrVw_MainConfig.Nodes(6).Name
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

            ' The group under Nodes(7) has seven children, positions 0 through 6. It drives
            ' TbCntrl_CommCnfg with code 80.
            Case TrVw_MainConfig.Nodes(7).Name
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

            ' The group under Nodes(8) is the last one checked, so every other node position must
            ' exist before its cases are evaluated. It has ten children, positions 0 through 9,
            ' drives TbCntrl_Synchronization and passes code 90.
            Case TrVw_MainConfig.Nodes(8).Name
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
            ' The final two cases map positions 8 and 9 to the same sub-tab indices. A name that
            ' matches none of the cases above leaves both the sub-tab and the main page as they
            ' were.
            Case TrVw_MainConfig.Nodes(8).Nodes(8).Name
                TbCntrl_Synchronization.SelectedIndex = 8
                SlctMainTab(90)
            Case TrVw_MainConfig.Nodes(8).Nodes(9).Name
                TbCntrl_Synchronization.SelectedIndex = 9
                SlctMainTab(90)
        End Select
    End Sub

End Class
End Namespace
