Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    'This section contains all methods needed for the Main TreeView Section
#Region "Main TreeView Section"

    'Summury: Sub routine used to refresh configuration Pages. 
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)

        'In order to know when any node of the TrVw is selected in the configuration section
        'A Select Case is used to check which node ha been selected by the user
        'eg. DI1-DI6: 
        '       The data regarding the digital input configuration will be displayed when a node is selected from the DI1 to DI6 range
        ' 
        ' Note:
        '       If we check the NodeName reporduced by the nodes, we will see that the name is quivalent with the level of the node. 
        '               First Node        = 1 
        '               First level child = 1.1
        '                 Second node     = 2
        '       For that reason we are checking the node according to name and not according to its index. Since indexes start from 0
        Select Case NdName

            ' NdName is compared with the current Name of each node, not with its position, so
            ' every Name must be unique across the whole tree. Select Case stops at the first
            ' match, so a duplicated name further down would never be reached. A name that matches
            ' no Case falls through, because there is no Case Else, and leaves every tab control
            ' and the top menu unchanged.
            Case TrVw_MainConfig.Nodes(0).Name
                ' The parent node and its first child both open page 0 and pass the same menu
                ' code, so selecting either one gives the same view.
                TbCntrl_DevCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(10)

            ' Case expressions are evaluated in order until one matches, so a selection further
            ' down also runs every earlier Nodes(i).Nodes(j) lookup. If a branch holds fewer
            ' children than are listed here, that indexer throws ArgumentOutOfRangeException when
            ' the search reaches it, even if the selected node sits in a later branch. Removing a
            ' child node from the tree means removing its Case as well.
            Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(10)

            ' The page index always equals the child's position under its parent, so tree children
            ' and tab pages must stay in the same order. Inserting a node or a page shifts every
            ' later pair. For example, Nodes(0).Nodes(3) opens page 3 of TbCntrl_DevCnfg.
            Case TrVw_MainConfig.Nodes(0).Nodes(1).Name
                TbCntrl_DevCnfg.SelectedIndex = 1
                'Call  method to refresh top menu buttons
                SlctMainTab(10)


            Case TrVw_MainConfig.Nodes(0).Nodes(2).Name
                TbCntrl_DevCnfg.SelectedIndex = 2
                'Call  method to refresh top menu buttons
                SlctMainTab(10)

            Case TrVw_MainConfig.Nodes(0).Nodes(3).Name
                TbCntrl_DevCnfg.SelectedIndex = 3
                'Call  method to refresh top menu buttons
                SlctMainTab(10)

            Case TrVw_MainConfig.Nodes(0).Nodes(4).Name
                TbCntrl_DevCnfg.SelectedIndex = 4
                'Call  method to refresh top menu buttons
                SlctMainTab(10)

            Case TrVw_MainConfig.Nodes(0).Nodes(5).Name
                TbCntrl_DevCnfg.SelectedIndex = 5
                'Call  method to refresh top menu buttons
                SlctMainTab(10)
            ' Children 6 and 7 of Nodes(0) open pages 6 and 7, so TbCntrl_DevCnfg needs 8 pages to
            ' give each child its own page.
            Case TrVw_MainConfig.Nodes(0).Nodes(6).Name
                TbCntrl_DevCnfg.SelectedIndex = 6
                'Call  method to refresh top menu buttons
                SlctMainTab(10)

            Case TrVw_MainConfig.Nodes(0).Nodes(7).Name
                TbCntrl_DevCnfg.SelectedIndex = 7
                'Call  method to refresh top menu buttons
                SlctMainTab(10)


                '###################################################################################################################################
                '###################################################################################################################################
                '################################### Gen Configuration Section #####################################################################
                '###################################################################################################################################
                '###################################################################################################################################


            Case TrVw_MainConfig.Nodes(1).Name
                ' Same rule as the first branch: Nodes(1) and Nodes(1).Nodes(0) both open page 0
                ' of TbCntrl_GensCnfg, with code 20.
                TbCntrl_GensCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(0).Name
                TbCntrl_GensCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(1).Name
                TbCntrl_GensCnfg.SelectedIndex = 1
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(2).Name
                TbCntrl_GensCnfg.SelectedIndex = 2
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(3).Name
                TbCntrl_GensCnfg.SelectedIndex = 3
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(4).Name
                TbCntrl_GensCnfg.SelectedIndex = 4
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(5).Name
                TbCntrl_GensCnfg.SelectedIndex = 5
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            Case TrVw_MainConfig.Nodes(1).Nodes(6).Name
                TbCntrl_GensCnfg.SelectedIndex = 6
                'Call  method to refresh top menu buttons
                SlctMainTab(20)

            ' Children 7 to 9 of Nodes(1) follow the same index rule, so TbCntrl_GensCnfg needs at
            ' least 10 pages for each of them to open its own page.
            Case TrVw_MainConfig.Nodes(1).Nodes(7).Name
                TbCntrl_GensCnfg.SelectedIndex = 7
                'Call  method to refresh top menu buttons
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                TbCntrl_GensCnfg.SelectedIndex = 8
                'Call  method to refresh top menu buttons
                SlctMainTab(20)
            Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                ' Only one level of children is listed. A grandchild, or a child beyond the last
                ' index handled for its branch, matches no Case, so nothing changes until a Case
                ' is added for it.
                TbCntrl_GensCnfg.SelectedIndex = 9
                'Call  method to refresh top menu buttons
                SlctMainTab(20)


                '###################################################################################################################################
                '###################################################################################################################################
                '##################################### Mains Configuration Section #################################################################
                '###################################################################################################################################
                '###################################################################################################################################

            Case TrVw_MainConfig.Nodes(2).Name
                ' Mains children 0 to 5 open pages 0 to 5, and the parent also opens page 0, with
                ' code 30.
                TbCntrl_MainsCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(30)

            Case TrVw_MainConfig.Nodes(2).Nodes(0).Name
                TbCntrl_MainsCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(30)

            Case TrVw_MainConfig.Nodes(2).Nodes(1).Name
                TbCntrl_MainsCnfg.SelectedIndex = 1
                'Call  method to refresh top menu buttons
                SlctMainTab(30)

            Case TrVw_MainConfig.Nodes(2).Nodes(2).Name
                TbCntrl_MainsCnfg.SelectedIndex = 2
                'Call  method to refresh top menu buttons
                SlctMainTab(30)

            Case TrVw_MainConfig.Nodes(2).Nodes(3).Name
                TbCntrl_MainsCnfg.SelectedIndex = 3
                'Call  method to refresh top menu buttons
                SlctMainTab(30)
            ' Children 4 and 5 of the mains branch open pages 4 and 5. Both must exist in
            ' TbCntrl_MainsCnfg for these nodes to open pages of their own.
            Case TrVw_MainConfig.Nodes(2).Nodes(4).Name
                TbCntrl_MainsCnfg.SelectedIndex = 4
                'Call  method to refresh top menu buttons
                SlctMainTab(30)
            Case TrVw_MainConfig.Nodes(2).Nodes(5).Name
                TbCntrl_MainsCnfg.SelectedIndex = 5
                'Call  method to refresh top menu buttons
                SlctMainTab(30)


                '###################################################################################################################################
                '###################################################################################################################################
                '##################################### Engine Configuration Section ################################################################
                '###################################################################################################################################
                '###################################################################################################################################

            Case TrVw_MainConfig.Nodes(3).Name
                ' Nodes(3) and its first child both open page 0 of TbCntrl_EngineCnfg, with code
                ' 40.
                TbCntrl_EngineCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(0).Name
                TbCntrl_EngineCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(1).Name
                TbCntrl_EngineCnfg.SelectedIndex = 1
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(2).Name
                TbCntrl_EngineCnfg.SelectedIndex = 2
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(3).Name
                TbCntrl_EngineCnfg.SelectedIndex = 3
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(4).Name
                TbCntrl_EngineCnfg.SelectedIndex = 4
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(5).Name
                TbCntrl_EngineCnfg.SelectedIndex = 5
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(6).Name
                TbCntrl_EngineCnfg.SelectedIndex = 6
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(7).Name
                TbCntrl_EngineCnfg.SelectedIndex = 7
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(8).Name
                TbCntrl_EngineCnfg.SelectedIndex = 8
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(9).Name
                TbCntrl_EngineCnfg.SelectedIndex = 9
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                TbCntrl_EngineCnfg.SelectedIndex = 10
                'Call  method to refresh top menu buttons
                SlctMainTab(40)

            Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                ' This branch goes furthest, with children 0 to 11 mapping to pages 0 to 11 of
                ' TbCntrl_EngineCnfg. TbCntrl_EngineCnfg therefore needs at least 12 pages for
                ' every child to open a page of its own.
                TbCntrl_EngineCnfg.SelectedIndex = 11
                'Call  method to refresh top menu buttons
                SlctMainTab(40)
                '###################################################################################################################################
                '###################################################################################################################################
                '########################################## Snd Configuration Section ##############################################################
                '###################################################################################################################################
                '###################################################################################################################################

            Case TrVw_MainConfig.Nodes(4).Name
                ' This branch uses TbCntrl_SndCnfg, with children 0 to 7 and code 50.
                TbCntrl_SndCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(0).Name
                TbCntrl_SndCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(1).Name
                TbCntrl_SndCnfg.SelectedIndex = 1
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(2).Name
                TbCntrl_SndCnfg.SelectedIndex = 2
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(3).Name
                TbCntrl_SndCnfg.SelectedIndex = 3
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(4).Name
                TbCntrl_SndCnfg.SelectedIndex = 4
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(5).Name
                TbCntrl_SndCnfg.SelectedIndex = 5
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(6).Name
                TbCntrl_SndCnfg.SelectedIndex = 6
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(4).Nodes(7).Name
                TbCntrl_SndCnfg.SelectedIndex = 7
                'Call  method to refresh top menu buttons
                SlctMainTab(50)

            Case TrVw_MainConfig.Nodes(5).Name
                ' This branch has no section banner, but the same mapping holds. Children 0 to 5
                ' of Nodes(5) open pages 0 to 5 of TbCntrl_DigINCnfg, with code 60.
                TbCntrl_DigINCnfg.SelectedIndex = 0 ' Must take no longer take account of old comm.tabpages
                ' Each top-level branch passes its own code to SlctMainTab. The codes step by 10,
                ' from 10 for Nodes(0) to 90 for Nodes(8). Every Case in a branch must pass the
                ' same code so that the top menu follows the tab control being changed. The tab
                ' page is always set before the menu is refreshed.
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

                '###################################################################################################################################
                '###################################################################################################################################
                '######################################### Digital Outpust configuraiton Section ##################################################
                '###################################################################################################################################
                '###################################################################################################################################

            Case TrVw_MainConfig.Nodes(6).Name
                ' This is the shortest branch. Only children 0 to 3 of Nodes(6) are matched,
                ' opening pages 0 to 3, with code 70.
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

                '###################################################################################################################################
                '###################################################################################################################################
                '######################################### Communications Section ##################################################################
                '###################################################################################################################################
                '###################################################################################################################################

            Case TrVw_MainConfig.Nodes(7).Name
                ' Children 0 to 7 of Nodes(7) open pages 0 to 7 of TbCntrl_CommCnfg, with code 80.
                TbCntrl_CommCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(0).Name
                TbCntrl_CommCnfg.SelectedIndex = 0
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(1).Name
                TbCntrl_CommCnfg.SelectedIndex = 1
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(2).Name
                TbCntrl_CommCnfg.SelectedIndex = 2
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(3).Name
                TbCntrl_CommCnfg.SelectedIndex = 3
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(4).Name
                TbCntrl_CommCnfg.SelectedIndex = 4
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(5).Name
                TbCntrl_CommCnfg.SelectedIndex = 5
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(6).Name
                TbCntrl_CommCnfg.SelectedIndex = 6
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(7).Name
                TbCntrl_CommCnfg.SelectedIndex = 7
                'Call  method to refresh top menu buttons
                SlctMainTab(80)

                '###################################################################################################################################
                '###################################################################################################################################
                '######################################### Synchronization Section #################################################################
                '###################################################################################################################################
                '###################################################################################################################################

            Case TrVw_MainConfig.Nodes(8).Name
                ' This is the last branch, Nodes(8), with children 0 to 9 opening pages 0 to 9 of
                ' TbCntrl_Synchronization and code 90. A tenth top-level node would need its own
                ' block of cases.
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

            ' Later children of Nodes(8) keep the same index rule, so they also stay aligned only
            ' while tree order and tab order match.
            Case TrVw_MainConfig.Nodes(8).Nodes(7).Name
                TbCntrl_Synchronization.SelectedIndex = 7
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(8).Name
                TbCntrl_Synchronization.SelectedIndex = 8
                SlctMainTab(90)

            Case TrVw_MainConfig.Nodes(8).Nodes(9).Name
                TbCntrl_Synchronization.SelectedIndex = 9
                SlctMainTab(90)

        End Select

    End Sub
#End Region

End Class
End Namespace
