' Turns the name of a node in the TrVw_MainConfig tree into a choice of page. Each top-level node
' owns one tab control, and a child's position under its parent becomes that control's
' SelectedIndex. After that, SlctMainTab is called with a group code, from 10 for Nodes(0) up to
' 80 for Nodes(7). A top-level node selects page 0, the same as its first child. Names are matched
' against the live tree, not fixed strings, so the mapping follows whatever order the tree's nodes
' are in. CrtAllShdwLbl runs six label-building calls in a fixed sequence.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares NdName with the tree's node names in the order the cases are written and acts on
    ''' the first match only. If two nodes share a Name, the earlier case wins and the later node is
    ''' never reached. A name that matches nothing leaves every tab unchanged. Each Case expression
    ''' indexes the tree when it is tested, so if the tree lacks a node named by an earlier case,
    ''' the exception ends the method before later groups are tried.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        'TreeView üzerinde tıklanmış olan node'nu bulmak için

        Try
            ' Example: for the name of Nodes(3).Nodes(10), all cases for groups 0 to 2 and the
            ' first eleven engine cases fail. TbCntrl_EngineCnfg then moves to page 10 and
            ' SlctMainTab(40) is called.
            Select Case NdName
                ' Clicking a group's root node gives the same result as clicking its first child.
                Case TrVw_MainConfig.Nodes(0).Name
                    ' The sub-tab is set before SlctMainTab runs. If the index is outside the tab
                    ' control's page count, the setter throws and the catch below leaves
                    ' SlctMainTab uncalled.
                    Me.TbCntrl_DevCnfg.SelectedIndex = 0
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 0
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(1).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 1
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(2).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 2
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(3).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 3
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(4).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 4
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(5).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 5
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(6).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 6
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(7).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 7
                    SlctMainTab(10)
                Case TrVw_MainConfig.Nodes(0).Nodes(8).Name
                    Me.TbCntrl_DevCnfg.SelectedIndex = 8
                    SlctMainTab(10)

                    'Gens Value Configs
                Case TrVw_MainConfig.Nodes(1).Name
                    ' Nodes(1) group: children 0 to 9 map one-to-one to TbCntrl_GensCnfg pages 0
                    ' to 9, all with code 20.
                    Me.TbCntrl_GensCnfg.SelectedIndex = 0
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(0).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 0
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(1).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 1
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(2).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 2
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(3).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 3
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(4).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 4
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(5).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 5
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(6).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 6
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(7).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 7
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 8
                    SlctMainTab(20)
                Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                    Me.TbCntrl_GensCnfg.SelectedIndex = 9
                    SlctMainTab(20)

                    'Mains Value Configs
                Case TrVw_MainConfig.Nodes(2).Name
                    ' Nodes(2) group: five children map to TbCntrl_MainsCnfg pages 0 to 4, all
                    ' with code 30.
                    Me.TbCntrl_MainsCnfg.SelectedIndex = 0
                    SlctMainTab(30)
                Case TrVw_MainConfig.Nodes(2).Nodes(0).Name
                    Me.TbCntrl_MainsCnfg.SelectedIndex = 0
                    SlctMainTab(30)
                Case TrVw_MainConfig.Nodes(2).Nodes(1).Name
                    Me.TbCntrl_MainsCnfg.SelectedIndex = 1
                    SlctMainTab(30)
                Case TrVw_MainConfig.Nodes(2).Nodes(2).Name
                    Me.TbCntrl_MainsCnfg.SelectedIndex = 2
                    SlctMainTab(30)
                Case TrVw_MainConfig.Nodes(2).Nodes(3).Name
                    Me.TbCntrl_MainsCnfg.SelectedIndex = 3
                    SlctMainTab(30)
                Case TrVw_MainConfig.Nodes(2).Nodes(4).Name
                    Me.TbCntrl_MainsCnfg.SelectedIndex = 4
                    SlctMainTab(30)

                ' Nodes(3) group has the most cases: twelve children map to TbCntrl_EngineCnfg
                ' pages 0 to 11, all with code 40.
                Case TrVw_MainConfig.Nodes(3).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 0
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(0).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 0
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(1).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 1
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(2).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 2
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(3).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 3
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(4).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 4
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(5).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 5
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(6).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 6
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(7).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 7
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(8).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 8
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(9).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 9
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 10
                    SlctMainTab(40)
                Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                    Me.TbCntrl_EngineCnfg.SelectedIndex = 11
                    SlctMainTab(40)

                ' Nodes(4) group: three children map to TbCntrl_SndCnfg pages 0 to 2, with code
                ' 50.
                Case TrVw_MainConfig.Nodes(4).Name
                    Me.TbCntrl_SndCnfg.SelectedIndex = 0
                    SlctMainTab(50)
                Case TrVw_MainConfig.Nodes(4).Nodes(0).Name
                    Me.TbCntrl_SndCnfg.SelectedIndex = 0
                    SlctMainTab(50)
                Case TrVw_MainConfig.Nodes(4).Nodes(1).Name
                    Me.TbCntrl_SndCnfg.SelectedIndex = 1
                    SlctMainTab(50)
                Case TrVw_MainConfig.Nodes(4).Nodes(2).Name
                    Me.TbCntrl_SndCnfg.SelectedIndex = 2
                    SlctMainTab(50)

                ' Nodes(5) group: five children map to TbCntrl_DigINCnfg pages 0 to 4, with code
                ' 60.
                Case TrVw_MainConfig.Nodes(5).Name
                    Me.TbCntrl_DigINCnfg.SelectedIndex = 0
                    SlctMainTab(60)
                Case TrVw_MainConfig.Nodes(5).Nodes(0).Name
                    Me.TbCntrl_DigINCnfg.SelectedIndex = 0
                    SlctMainTab(60)
                Case TrVw_MainConfig.Nodes(5).Nodes(1).Name
                    Me.TbCntrl_DigINCnfg.SelectedIndex = 1
                    SlctMainTab(60)
                Case TrVw_MainConfig.Nodes(5).Nodes(2).Name
                    Me.TbCntrl_DigINCnfg.SelectedIndex = 2
                    SlctMainTab(60)
                Case TrVw_MainConfig.Nodes(5).Nodes(3).Name
                    Me.TbCntrl_DigINCnfg.SelectedIndex = 3
                    SlctMainTab(60)
                Case TrVw_MainConfig.Nodes(5).Nodes(4).Name
                    Me.TbCntrl_DigINCnfg.SelectedIndex = 4
                    SlctMainTab(60)

                ' Nodes(6) group: three children map to TbCntrl_DigOUTCnfg pages 0 to 2, with code
                ' 70.
                Case TrVw_MainConfig.Nodes(6).Name
                    Me.TbCntrl_DigOUTCnfg.SelectedIndex = 0
                    SlctMainTab(70)
                Case TrVw_MainConfig.Nodes(6).Nodes(0).Name
                    Me.TbCntrl_DigOUTCnfg.SelectedIndex = 0
                    SlctMainTab(70)
                Case TrVw_MainConfig.Nodes(6).Nodes(1).Name
                    Me.TbCntrl_DigOUTCnfg.SelectedIndex = 1
                    SlctMainTab(70)
                Case TrVw_MainConfig.Nodes(6).Nodes(2).Name
                    Me.TbCntrl_DigOUTCnfg.SelectedIndex = 2
                    SlctMainTab(70)

                ' Nodes(7) group: seven children map to TbCntrl_CommCnfg pages 0 to 6, with code
                ' 80. Any node past these, and any grandchild with a name of its own, matches no
                ' case.
                Case TrVw_MainConfig.Nodes(7).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 0
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(0).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 0
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(1).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 1
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(2).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 2
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(3).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 3
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(4).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 4
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(5).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 5
                    SlctMainTab(80)
                Case TrVw_MainConfig.Nodes(7).Nodes(6).Name
                    Me.TbCntrl_CommCnfg.SelectedIndex = 6
                    SlctMainTab(80)
            End Select
        Catch ex As Exception
            ' Any exception is swallowed here, whether from a missing node, an out-of-range
            ' SelectedIndex or SlctMainTab itself. If SlctMainTab was the one that failed, the
            ' sub-tab change made just before it stays in place.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs the label-building calls in the order written. Nothing here catches exceptions, so a
    ''' failure in one call skips all the calls after it and passes to the caller.
    ''' </summary>
    Public Sub CrtAllShdwLbl()
        CrtCalcLbl()


        CrtDigINLbl()
        CrtDigOUTLbl()

        CrtAnINLbl()

        CrtCntrLbl()

        ' CrtUsrPgLbl is the last call, so it runs only after the five calls before it have
        ' returned.
        CrtUsrPgLbl()

    End Sub

End Class
End Namespace
