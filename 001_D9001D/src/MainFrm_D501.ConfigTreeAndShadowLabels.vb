' Maps the name of a node in the main configuration tree view to a page of the form. The node's
' top-level branch picks one of eight configuration tab controls and a code passed to SlctMainTab.
' The node's position under that branch picks the tab inside that control. A second routine runs
' six label-creation routines of the class in a fixed order. The two routines share no state here:
' RefreshTrVwCnfg only reads node names and writes tab selections, and CrtAllShdwLbl only
' sequences calls.
Option Explicit On
Option Strict On

Imports System.Math
Imports System.IO.Ports
Imports D9001D.Com_IO


Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the given name against the Name of each expected tree node in turn. The mapping
    ''' follows one rule: top-level node i (0 to 7) gives a main tab code of (i + 1) * 10, and its
    ''' child j sets that branch's tab control to index j. For example, a name equal to
    ''' Nodes(3).Nodes(5).Name sets TbCntrl_EngineCnfg.SelectedIndex to 5 and then calls
    ''' SlctMainTab(40).
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        ' Select Case evaluates each Case expression in order until one matches. The tree must
        ' therefore have at least 8 top-level nodes, and each branch must hold 9, 10, 5, 12, 3, 5,
        ' 4 and 6 children respectively, up to the matching case. Otherwise the TreeNodeCollection
        ' indexer throws ArgumentOutOfRangeException during matching, control moves to the Catch,
        ' and no tab is changed by that call.
        Try

            ' A name that matches no node leaves every tab control and the main tab unchanged. If
            ' two nodes share a name, only the first listed case runs, so names must be unique for
            ' later nodes to be reachable.
            Select Case NdName

                ' Choosing the branch node itself shows the same page as its first child, index 0.
                Case TrVw_MainConfig.Nodes(0).Name
                    ' The child index is used unchanged as SelectedIndex, so tab pages must be in
                    ' the same order as the child nodes. The tab within the branch is set before
                    ' the main tab code is passed on.
                    TbCntrl_DevCnfg.SelectedIndex = 0
                    SlctMainTab(10)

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

                ' Branch 1 drives TbCntrl_GensCnfg with code 20 and has ten children, indexes 0 to
                ' 9.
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

                ' Branch 2 drives TbCntrl_MainsCnfg with code 30 and has five children, indexes 0
                ' to 4.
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

                ' Branch 3 is the largest, with twelve children, indexes 0 to 11, on
                ' TbCntrl_EngineCnfg with code 40. For example, Nodes(3).Nodes(11) selects tab
                ' index 11.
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

                ' Branch 4 drives TbCntrl_SndCnfg with code 50 and has only three children,
                ' indexes 0 to 2.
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

                ' Branch 5 drives TbCntrl_DigINCnfg with code 60 and has five children, indexes 0
                ' to 4.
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

                ' Branch 6 drives TbCntrl_DigOUTCnfg with code 70 and has four children, indexes 0
                ' to 3.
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

                ' Branch 7 is the last one checked. It drives TbCntrl_CommCnfg with code 80 and
                ' has six children, indexes 0 to 5. Names reaching past its final case match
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

            End Select

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D501/RefreshTrVwCnfg()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Calls six label-creation routines one after another. There is no Try block here, so an
    ''' exception from any one of them skips the remaining calls and passes to the caller.
    ''' </summary>
    Public Sub CrtAllShdwLbl()

        ' The calls run in this fixed sequence. Any dependence between them, such as one needing
        ' labels made by an earlier call, must keep this order.
        Call CrtCalcLbl()

        Call CrtDigINLbl()

        Call CrtDigOUTLbl()

        Call CrtAnINLbl()

        Call CrtCntrLbl()

        Call CrtUsrPgLbl()

    End Sub

End Class
End Namespace
