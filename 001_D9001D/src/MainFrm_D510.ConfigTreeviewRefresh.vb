' Maps a node name from the configuration tree view to a pair of actions: choose a page in one of
' nine group tab controls, then call SlctMainTab with that group's code. The top-level node at
' index k selects page 0 of its group and passes code (k+1)*10, so the codes run 10, 20, … 90. Its
' child at index j selects page j of the same tab control with the same code. CrtAllShdwLbl is
' separate: it runs six label-building calls in a fixed sequence.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NdName is compared with the Name property of tree nodes, not their displayed Text, so
    ''' renaming a node in the designer changes which branch runs. The tree's node order must match
    ''' the tab page order, because child position j is turned directly into page index j.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)

        ' Case expressions are evaluated top to bottom until one matches, so the tree must contain
        ' every node indexed here up to the match, or the indexer throws. If two nodes share a
        ' name, the earlier case wins. A name that matches nothing falls through with no effect.
        Select Case NdName
            'Main Configuration
            Case TrVw_MainConfig.Nodes(0).Name
                ' The top-level node and its first child both land on page 0, so selecting either
                ' shows the same page.
                TbCntrl_DevCnfg.SelectedIndex = 0
                ' The inner page is set before SlctMainTab runs, so the chosen page is already
                ' current when the group is selected.
                SlctMainTab(10)
            Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10)
            ' SelectedIndex must be below the tab control's page count, or the setter throws. The
            ' Device group therefore needs at least nine pages for children 0 to 8.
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
                'Gen Configuration
            Case TrVw_MainConfig.Nodes(1).Name
                ' The Gen group repeats the same pattern with code 20 and ten children, 0 to 9, so
                ' TbCntrl_GensCnfg needs at least ten pages.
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
                'Mains Configuration
            Case TrVw_MainConfig.Nodes(2).Name
                ' The Mains group uses code 30 and has five children, mapped to pages 0 to 4 of
                ' TbCntrl_MainsCnfg.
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
                'Engine Configuration
            Case TrVw_MainConfig.Nodes(3).Name
                ' The Engine group uses code 40 and has the largest child range, 0 to 11, so
                ' TbCntrl_EngineCnfg needs twelve pages.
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
                ' Example: if NdName equals the name of Nodes(3).Nodes(8), the engine tab control
                ' moves to page 8 and SlctMainTab receives 40.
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
                'Sound Configuration
            Case TrVw_MainConfig.Nodes(4).Name
                ' The Sound group uses code 50, with children 0 to 6 mapped to the same page
                ' numbers of TbCntrl_SndCnfg.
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
                'Digital Inputs Configuration
            Case TrVw_MainConfig.Nodes(5).Name
                ' The Digital Inputs group uses code 60, with six children mapped to pages 0 to 5.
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
                'Digital Outputs Configuration 
            Case TrVw_MainConfig.Nodes(6).Name
                ' The Digital Outputs group uses code 70 and has four children, so
                ' TbCntrl_DigOUTCnfg needs at least four pages.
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
                'Communication Configuration
            Case TrVw_MainConfig.Nodes(7).Name
                ' The Communication group uses code 80, with children 0 to 6 mapped to pages 0 to
                ' 6 of TbCntrl_CommCnfg.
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
                'Synchronization
            Case TrVw_MainConfig.Nodes(8).Name
                ' Synchronization is the last group, code 90. The top-level node and its only
                ' listed child both select page 0.
                TbCntrl_Synchronization.SelectedIndex = 0
                SlctMainTab(90)
            ' Any further children under Nodes(8), and any top-level node beyond index 8, have no
            ' case here and are ignored.
            Case TrVw_MainConfig.Nodes(8).Nodes(0).Name
                TbCntrl_Synchronization.SelectedIndex = 0
                SlctMainTab(90)

        End Select

    End Sub

    ''' <summary>
    ''' The six Crt calls run one after another in this fixed order. If one throws, the calls after
    ''' it do not run, so any dependency between them has to respect this sequence.
    ''' </summary>
    Public Sub CrtAllShdwLbl()

        ' The calculated-value labels are built first, before the digital input and output labels.
        CrtCalcLbl()
        CrtDigINLbl()
        CrtDigOUTLbl()
        CrtAnINLbl()
        CrtCntrLbl()
        ' The user-page labels are built last, after the analog input and counter labels.
        CrtUsrPgLbl()

    End Sub

End Class
End Namespace
