' Maps a node of the configuration tree, identified by its Name, onto a page of one of the form's
' configuration tab controls. RefreshTrVwCnfg compares the name against each top-level node of
' TrVw_MainConfig and each of its direct children. On a match it sets SelectedIndex on the tab
' control for that group, then calls SlctMainTab with a group code that steps by ten. The tree's
' layout and each tab control's page order must match, because child k of a group opens page k.
' The method keeps no state of its own and works only on controls and a routine shared across the
' form.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports AquaControls

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


#Region "SUBROUTINES"
    ''' <summary>
    ''' NdName is compared by value, so any caller holding a node's Name can drive this navigation,
    ''' not only a tree selection event. A name that matches no case leaves every tab control as it
    ''' was, and SlctMainTab is not called.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(NdName As String)

        ' VB evaluates Case expressions top to bottom and stops at the first match, so if two
        ' nodes share a Name, the one checked earlier wins. Each Case indexes Nodes(i) directly,
        ' so the tree must hold every indexed node up to the matching one. If a collection is
        ' shorter, the TreeNodeCollection indexer throws ArgumentOutOfRangeException while the
        ' earlier cases are still being checked.
        Select Case NdName

            'CONTROLLER CONFIG
            Case TrVw_MainConfig.Nodes(0).Name
                ' Selecting the top-level group node opens page 0, the same page its first child
                ' opens. Clicking the parent or its first child therefore gives the same view.
                TbCntrl_DevCnfg.SelectedIndex = 0
                ' The tab page is set before SlctMainTab runs. Each group passes its own code: 10
                ' for the first top-level node, 20 for the second, and so on up to 90 for the
                ' ninth.
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10) '01/03/2015
            ' From here on, child k opens page k of TbCntrl_DevCnfg. For example,
            ' Nodes(0).Nodes(3) sets SelectedIndex to 3 and passes code 10. This group tests eight
            ' children, indexes 0 to 7.
            Case TrVw_MainConfig.Nodes(0).Nodes(1).Name
                TbCntrl_DevCnfg.SelectedIndex = 1
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(2).Name
                TbCntrl_DevCnfg.SelectedIndex = 2
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(3).Name
                TbCntrl_DevCnfg.SelectedIndex = 3
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(4).Name
                TbCntrl_DevCnfg.SelectedIndex = 4
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(5).Name
                TbCntrl_DevCnfg.SelectedIndex = 5
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(6).Name
                TbCntrl_DevCnfg.SelectedIndex = 6
                SlctMainTab(10) '01/03/2015
            Case TrVw_MainConfig.Nodes(0).Nodes(7).Name
                TbCntrl_DevCnfg.SelectedIndex = 7
                SlctMainTab(10) '01/03/2015

                'GENERATORS CONFIG
            Case TrVw_MainConfig.Nodes(1).Name
                ' The second top-level node drives TbCntrl_GensCnfg with code 20. It has ten
                ' children, 0 to 9, which open pages 0 to 9, so that tab control needs at least
                ' ten pages in the same order as the tree.
                TbCntrl_GensCnfg.SelectedIndex = 0
                SlctMainTab(20) '01/03/2015
            ' Indexes are positional. If a child is inserted in the middle of a group, the
            ' children after it shift by one, so the tree nodes and the tab pages must move
            ' together or the wrong page opens.
            Case TrVw_MainConfig.Nodes(1).Nodes(0).Name
                TbCntrl_GensCnfg.SelectedIndex = 0
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(1).Name
                TbCntrl_GensCnfg.SelectedIndex = 1
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(2).Name
                TbCntrl_GensCnfg.SelectedIndex = 2
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(3).Name
                TbCntrl_GensCnfg.SelectedIndex = 3
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(4).Name
                TbCntrl_GensCnfg.SelectedIndex = 4
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(5).Name
                TbCntrl_GensCnfg.SelectedIndex = 5
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(6).Name
                TbCntrl_GensCnfg.SelectedIndex = 6
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(7).Name
                TbCntrl_GensCnfg.SelectedIndex = 7
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                TbCntrl_GensCnfg.SelectedIndex = 8
                SlctMainTab(20) '01/03/2015
            Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                TbCntrl_GensCnfg.SelectedIndex = 9
                SlctMainTab(20) '01/03/2015

                'MAINS CONFIG
            Case TrVw_MainConfig.Nodes(2).Name
                ' The third top-level node drives TbCntrl_MainsCnfg with code 30. Six children, 0
                ' to 5, map straight onto pages 0 to 5.
                TbCntrl_MainsCnfg.SelectedIndex = 0
                SlctMainTab(30) '02/03/2015
            Case TrVw_MainConfig.Nodes(2).Nodes(0).Name
                TbCntrl_MainsCnfg.SelectedIndex = 0
                SlctMainTab(30) '02/03/2015
            Case TrVw_MainConfig.Nodes(2).Nodes(1).Name
                TbCntrl_MainsCnfg.SelectedIndex = 1
                SlctMainTab(30) '02/03/2015
            Case TrVw_MainConfig.Nodes(2).Nodes(2).Name
                TbCntrl_MainsCnfg.SelectedIndex = 2
                SlctMainTab(30) '02/03/2015
            Case TrVw_MainConfig.Nodes(2).Nodes(3).Name
                TbCntrl_MainsCnfg.SelectedIndex = 3
                SlctMainTab(30) '02/03/2015
            Case TrVw_MainConfig.Nodes(2).Nodes(4).Name
                TbCntrl_MainsCnfg.SelectedIndex = 4
                SlctMainTab(30) '02/03/2015
            Case TrVw_MainConfig.Nodes(2).Nodes(5).Name
                TbCntrl_MainsCnfg.SelectedIndex = 5
                SlctMainTab(30) '02/03/2015

                'ENGINES CONFIG
            Case TrVw_MainConfig.Nodes(3).Name
                ' The fourth top-level node drives TbCntrl_EngineCnfg with code 40. It is the
                ' largest group, with twelve children, 0 to 11.
                TbCntrl_EngineCnfg.SelectedIndex = 0
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(0).Name
                TbCntrl_EngineCnfg.SelectedIndex = 0
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(1).Name
                TbCntrl_EngineCnfg.SelectedIndex = 1
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(2).Name
                TbCntrl_EngineCnfg.SelectedIndex = 2
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(3).Name
                TbCntrl_EngineCnfg.SelectedIndex = 3
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(4).Name
                TbCntrl_EngineCnfg.SelectedIndex = 4
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(5).Name
                TbCntrl_EngineCnfg.SelectedIndex = 5
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(6).Name
                TbCntrl_EngineCnfg.SelectedIndex = 6
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(7).Name
                TbCntrl_EngineCnfg.SelectedIndex = 7
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(8).Name
                TbCntrl_EngineCnfg.SelectedIndex = 8
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(9).Name
                TbCntrl_EngineCnfg.SelectedIndex = 9
                SlctMainTab(40) '02/03/2015
            ' Two-digit indexes follow the same rule: Nodes(3).Nodes(10) opens page 10 and
            ' Nodes(3).Nodes(11) opens page 11, both with code 40.
            Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                TbCntrl_EngineCnfg.SelectedIndex = 10
                SlctMainTab(40) '02/03/2015
            Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                TbCntrl_EngineCnfg.SelectedIndex = 11
                SlctMainTab(40) '02/03/2015

                'SOUND LEVEL CONFIG
            Case TrVw_MainConfig.Nodes(4).Name
                ' The fifth top-level node drives TbCntrl_SndCnfg with code 50. Eight children, 0
                ' to 7, open pages 0 to 7.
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

                'DIGITAL INPUT CONFIG
            Case TrVw_MainConfig.Nodes(5).Name
                ' The sixth top-level node drives TbCntrl_DigINCnfg with code 60. Only five
                ' children are tested, 0 to 4, so a sixth child under this node would match
                ' nothing and do nothing.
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

                'DIGITAL OUTPUT CONFIG
            Case TrVw_MainConfig.Nodes(6).Name
                ' The seventh top-level node drives TbCntrl_DigOUTCnfg with code 70. It is the
                ' smallest group, with four children, 0 to 3.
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

                'COMMUNICATION CONFIG
            Case TrVw_MainConfig.Nodes(7).Name
                ' The eighth top-level node drives TbCntrl_CommCnfg with code 80. Eight children,
                ' 0 to 7, open pages 0 to 7.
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

                'SYNCHRONIZATION CONFIG
            Case TrVw_MainConfig.Nodes(8).Name
                ' The ninth and last top-level node drives TbCntrl_Synchronization with code 90.
                ' Ten children, 0 to 9, open pages 0 to 9. No top-level node past index 8 is
                ' tested.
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
            Case TrVw_MainConfig.Nodes(8).Nodes(8).Name
                TbCntrl_Synchronization.SelectedIndex = 8
                SlctMainTab(90)
            ' This is the last case checked. A name not found by now falls through End Select with
            ' no effect. The same happens for any node below the second level, because no
            ' grandchild's Name is ever compared.
            Case TrVw_MainConfig.Nodes(8).Nodes(9).Name
                TbCntrl_Synchronization.SelectedIndex = 9
                SlctMainTab(90)

        End Select

    End Sub
#End Region

End Class
End Namespace
