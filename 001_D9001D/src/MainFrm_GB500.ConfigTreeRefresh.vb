' Turns the name of a node in the configuration tree into a choice of configuration tab, and
' separately builds several sets of labels. RefreshTrVwCnfg pairs each of the eight top-level
' nodes of TrVw_MainConfig with one sub-tab control and the main-tab code (k+1)*10, where k is the
' node's position. A child at position j selects sub-tab j of that control. The tree's node order
' and the tab pages' order therefore have to stay in step: reordering either one sends clicks to
' the wrong page. CrtAllShdwLbl runs six label-creating routines one after another.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NdName is matched against node names read from the tree on every call, not against node
    ''' references. So if two nodes share a name, the earlier Case wins. A name that matches no Case
    ''' changes neither the sub-tab nor the main tab.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        ' Case expressions are evaluated top to bottom until one matches. If the tree holds fewer
        ' nodes than a Case indexes, that Nodes(...) lookup throws before any match. The empty
        ' Catch then swallows it, so nothing is selected, even for names that appear only in later
        ' Cases.
        Try
            ' In every Case, the sub-tab index is set first and SlctMainTab is called afterwards.
            ' This keeps the chosen sub-tab in place when the main tab changes.
            Select Case NdName
                ' A group's header node and its first child both select sub-tab 0. Clicking the
                ' header therefore behaves like clicking its first child.
                Case TrVw_MainConfig.Nodes(0).Name
                    TbCntrl_DevCnfg.SelectedIndex = 0
                    SlctMainTab(10)
                ' Worked example: the second child of node 0 gives TbCntrl_DevCnfg.SelectedIndex =
                ' 1 and SlctMainTab(10). This group maps nine children, positions 0 to 8.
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

                ' The second top-level node maps ten children, positions 0 to 9, onto
                ' TbCntrl_GensCnfg with main-tab code 20. Adding a child needs a matching Case and
                ' tab page.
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

                ' The third top-level node maps five children onto TbCntrl_MainsCnfg with code 30.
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

                ' The fourth top-level node has the largest group: twelve children, positions 0 to
                ' 11, onto TbCntrl_EngineCnfg with code 40. Example: its sixth child,
                ' Nodes(3).Nodes(5), selects sub-tab 5 and calls SlctMainTab(40).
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
                Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 10
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 11
                    SlctMainTab(40)

                ' The fifth top-level node maps only three children onto TbCntrl_SndCnfg with code
                ' 50. A fourth child here would match no Case.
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

                ' The sixth top-level node maps five children onto TbCntrl_DigINCnfg with code 60.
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

                ' The seventh top-level node maps three children onto TbCntrl_DigOUTCnfg with code
                ' 70.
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

                ' The eighth top-level node maps seven children onto TbCntrl_CommCnfg with code
                ' 80. A ninth top-level node, or any deeper grandchild, is not handled and changes
                ' nothing.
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

            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Public, so code outside the form can call it to rebuild all the label sets. Unlike
    ''' RefreshTrVwCnfg, it has no Try block. An exception in one routine stops the remaining ones
    ''' and reaches the caller.
    ''' </summary>
    Public Sub CrtAllShdwLbl()

        ' The six routines run in this fixed order. If any of them depends on labels made by an
        ' earlier one, the order must be kept.
        CrtCalcLbl()
        CrtDigINLbl()
        CrtDigOUTLbl()
        CrtAnINLbl()
        CrtCntrLbl()
        CrtUsrPgLbl()

    End Sub

End Class
End Namespace
