' Routes configuration tree selections to the matching configuration tab, and builds shadow label
' arrays that map fixed indexes onto labels already placed on the form. RefreshTrVwCnfg turns a
' node name into a sub-tab index on one of eight tab controls, then calls SlctMainTab with that
' group's code. CrtAllShdwLbl runs the label builders in a fixed order. CrtCalcLbl fills
' CalcShdLbl slot by slot, while CrtAnINLbl fills the analog input arrays by reading a one-based
' number from the end of each label's name. A caller can then reach a form label by index instead
' of by control name.
Imports System.Net.Sockets
Imports System.Threading.Thread
Imports System.IO.Ports
Imports AquaGaugeDigital
Imports DK_MultiControls
Imports DTLogo
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Management
Imports DataVisTest


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches the node name against the tree in case order, so the first case whose node has that
    ''' name wins. A name that matches nothing changes no tab. Each top-level node n, counting from
    ''' 0, goes with one tab control and calls SlctMainTab with (n + 1) * 10. For example, node 3
    ''' uses TbCntrl_EngineCnfg and calls SlctMainTab(40).
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        ' Case expressions are evaluated in order only until one matches. A Nodes(i) index past
        ' the end of the tree therefore throws only when no earlier case has matched.
        Select Case NdName
            ' Selecting a group's parent node opens the same sub-tab 0 as selecting its first
            ' child, so the parent never leaves the tab control on an earlier page.
            Case TrVw_MainConfig.Nodes(0).Name
                TbCntrl_DevCnfg.SelectedIndex = 0
                SlctMainTab(10)
            ' Child k of the device group selects sub-tab k, so the child order in the tree must
            ' match the page order of TbCntrl_DevCnfg.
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

            ' The generator group has ten children, mapped one-to-one onto pages 0 to 9 of
            ' TbCntrl_GensCnfg.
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

            ' The mains group maps children 0 to 4 onto the matching pages of TbCntrl_MainsCnfg.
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

            ' The engine group is the largest: twelve children mapped onto pages 0 to 11 of
            ' TbCntrl_EngineCnfg.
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

            ' The digital input and digital output groups each handle only one child. Both the
            ' parent and that child open page 0.
            Case TrVw_MainConfig.Nodes(5).Name
                TbCntrl_DigINCnfg.SelectedIndex = 0
                SlctMainTab(60)
            Case TrVw_MainConfig.Nodes(5).Nodes(0).Name
                TbCntrl_DigINCnfg.SelectedIndex = 0
                SlctMainTab(60)

            Case TrVw_MainConfig.Nodes(6).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 0
                SlctMainTab(70)
            Case TrVw_MainConfig.Nodes(6).Nodes(0).Name
                TbCntrl_DigOUTCnfg.SelectedIndex = 0
                SlctMainTab(70)

            ' The communication group maps children 0 to 6 onto the matching pages of
            ' TbCntrl_CommCnfg, and is the last group handled.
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
    End Sub

    ''' <summary>
    ''' Builds every shadow label array, calculated values first and user page labels last.
    ''' CrtAnINLbl's comments say database text assigned in the user page step overwrites analog
    ''' function labels, so the user page step should stay last.
    ''' </summary>
    Sub CrtAllShdwLbl()
        CrtCalcLbl()
        CrtDigINLbl()
        CrtDigOUTLbl()
        CrtAnINLbl()
        CrtCntrLbl()
        CrtUsrPgLbl()
    End Sub
    ''' <summary>
    ''' Fills the calculated-value shadow array by hard-coded slot. Any exception ends the method
    ''' quietly, and slots assigned before the failure keep their form labels.
    ''' </summary>
    Sub CrtCalcLbl()
        Try
            ' Puts a new, unplaced Label in each of slots 0 to 164 first. Slots left unmapped
            ' below then hold a real object rather than Nothing, so writing to them succeeds but
            ' shows nothing on the form.
            For i As Integer = 0 To 164
                CalcShdLbl(i) = New Label
            Next
            ' Each measured quantity takes a block of slots: mains phases, then generator phases,
            ' then mains total, then generator total. Phase-to-neutral voltages use 0 to 5, and
            ' line-to-line voltages use 6 to 11.
            CalcShdLbl(0) = Lbl_Mains_Val_V_L1N
            CalcShdLbl(1) = Lbl_Mains_Val_V_L2N
            CalcShdLbl(2) = Lbl_Mains_Val_V_L3N
            CalcShdLbl(3) = Lbl_Gen_Val_V_L1N
            CalcShdLbl(4) = Lbl_Gen_Val_V_L2N
            CalcShdLbl(5) = Lbl_Gen_Val_V_L3N
            CalcShdLbl(6) = Lbl_Mains_Val_V_L12
            CalcShdLbl(7) = Lbl_Mains_Val_V_L21
            CalcShdLbl(8) = Lbl_Mains_Val_V_L31
            CalcShdLbl(9) = Lbl_Gen_Val_V_L12
            CalcShdLbl(10) = Lbl_Gen_Val_V_L21
            CalcShdLbl(11) = Lbl_Gen_Val_V_L31

            ' Current slots follow the same mains-then-generator phase order at 12 to 17, then the
            ' mains neutral current.
            CalcShdLbl(12) = Lbl_Mains_Val_A_L1
            CalcShdLbl(13) = Lbl_Mains_Val_A_L2
            CalcShdLbl(14) = Lbl_Mains_Val_A_L3
            CalcShdLbl(15) = Lbl_Gen_Val_A_L1
            CalcShdLbl(16) = Lbl_Gen_Val_A_L2
            CalcShdLbl(17) = Lbl_Gen_Val_A_L3
            CalcShdLbl(18) = Lbl_Mains_Val_A_NCur
            ' The generator neutral current slot is given by the HarmChnIxMax constant rather than
            ' a literal index.
            CalcShdLbl(HarmChnIxMax) = Lbl_Gen_Val_A_NCur

            ' The active power block, traced: 20 to 22 are mains L1 to L3, 23 to 25 are generator
            ' L1 to L3, 26 is the mains total and 27 is the generator total. The reactive,
            ' apparent and power factor blocks below repeat this eight-slot layout at 28, 36 and
            ' 44.
            CalcShdLbl(20) = Lbl_Mains_Val_kW_L1
            CalcShdLbl(21) = Lbl_Mains_Val_kW_L2
            CalcShdLbl(22) = Lbl_Mains_Val_kW_L3
            CalcShdLbl(23) = Lbl_Gen_Val_kW_L1
            CalcShdLbl(24) = Lbl_Gen_Val_kW_L2
            CalcShdLbl(25) = Lbl_Gen_Val_kW_L3
            CalcShdLbl(26) = Lbl_Mains_Val_kW_Tot
            CalcShdLbl(27) = Lbl_Gen_Val_kW_Tot

            CalcShdLbl(28) = Lbl_Mains_Val_kVAr_L1
            CalcShdLbl(29) = Lbl_Mains_Val_kVAr_L2
            CalcShdLbl(30) = Lbl_Mains_Val_kVAr_L3
            CalcShdLbl(31) = Lbl_Gen_Val_kVAr_L1
            CalcShdLbl(32) = Lbl_Gen_Val_kVAr_L2
            CalcShdLbl(33) = Lbl_Gen_Val_kVAr_L3
            CalcShdLbl(34) = Lbl_Mains_Val_kVAr_Tot
            CalcShdLbl(35) = Lbl_Gen_Val_kVAr_Tot

            CalcShdLbl(36) = Lbl_Mains_Val_kVA_L1
            CalcShdLbl(37) = Lbl_Mains_Val_kVA_L2
            CalcShdLbl(38) = Lbl_Mains_Val_kVA_L3
            CalcShdLbl(39) = Lbl_Gen_Val_kVA_L1
            CalcShdLbl(40) = Lbl_Gen_Val_kVA_L2
            CalcShdLbl(41) = Lbl_Gen_Val_kVA_L3
            CalcShdLbl(42) = Lbl_Mains_Val_kVA_Tot
            CalcShdLbl(43) = Lbl_Gen_Val_kVA_Tot

            CalcShdLbl(44) = Lbl_Mains_Val_Pf_L1
            CalcShdLbl(45) = Lbl_Mains_Val_Pf_L2
            CalcShdLbl(46) = Lbl_Mains_Val_Pf_L3
            CalcShdLbl(47) = Lbl_Gen_Val_Pf_L1
            CalcShdLbl(48) = Lbl_Gen_Val_Pf_L2
            CalcShdLbl(49) = Lbl_Gen_Val_Pf_L3
            CalcShdLbl(50) = Lbl_Mains_Val_Pf_Tot
            CalcShdLbl(51) = Lbl_Gen_Val_Pf_Tot

            ' Slots from here on are sparse. Frequency, charge and battery voltage, the analog
            ' inputs, the engine sensor values and engine speed each sit at fixed indexes, and the
            ' gaps keep their placeholder labels.
            CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA
            CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA
            CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV
            CalcShdLbl(57) = Lbl_Engine_Val_V_BatV

            CalcShdLbl(69) = Lbl_AnIN_Val_IN1
            CalcShdLbl(70) = Lbl_AnIN_Val_IN2
            CalcShdLbl(71) = Lbl_AnIN_Val_IN3

            CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs
            CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp
            CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl
            CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp
            CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp

            CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd
        Catch ex As Exception
            If (False) Then
                MsgBox("CrtCalcLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Fills AnINFncShdLbl and AnINScndValShdLbl from the labels of the first child container on
    ''' TbPg_AnINScd. The array index comes from the control name rather than from the order of the
    ''' controls.
    ''' </summary>
    Sub CrtAnINLbl()
        Try
            ' DONT CarryOut For AnFnc[Labels] Within TTYPE_PAGE_EDITOR Checkbox Combination
            ' Label Text Will Be Assigned Via DB During UsrPgLbl()
            ' DB Text Overwrites Jalreren[Scd] After Jalreren Built To ↓
            ' Instr(TTYPE_PAGE_EDITOR Control Names) To Prevent Label Flickering
            Dim Lbl As String
            ' Zero-based slot taken from the number at the end of the control name.
            Dim Ix As Integer
            ' InStr with a binary compare is case-sensitive and matches the prefix anywhere in the
            ' name. Substring, however, assumes the prefix starts at position 0.
            Lbl = "Lbl_AnIN_Fnc_IN"
            For Each Ctrl As Control In TbPg_AnINScd.Controls(0).Controls
                If TypeOf (Ctrl) Is Label Then
                    If InStr(Ctrl.Name, Lbl, CompareMethod.Binary) <> 0 Then
                        ' Everything after the prefix must parse as an integer, and one is
                        ' subtracted. For example, "Lbl_AnIN_Fnc_IN3" gives "3", and slot 2. A
                        ' non-numeric suffix throws, which skips all remaining labels, including
                        ' the whole second loop.
                        Ix = CInt(Ctrl.Name.Substring(Lbl.Length, Ctrl.Name.Length - Lbl.Length)) - 1
                        AnINFncShdLbl(Ix) = New Label
                        ' The slot ends up holding the form's own label, so text written through
                        ' the array shows on the tab page.
                        AnINFncShdLbl(Ix) = CType(Ctrl, Label)
                    End If
                End If
            Next
            ' The second pass uses a different prefix. A name such as "Lbl_AnIN_Val2_IN1" goes
            ' into slot 0 of the second-value array, and the function labels from the first pass
            ' never match it.
            Lbl = "Lbl_AnIN_Val2_IN"
            For Each Ctrl As Control In TbPg_AnINScd.Controls(0).Controls
                If TypeOf (Ctrl) Is Label Then
                    If InStr(Ctrl.Name, Lbl, CompareMethod.Binary) <> 0 Then
                        Ix = CInt(Ctrl.Name.Substring(Lbl.Length, Ctrl.Name.Length - Lbl.Length)) - 1
                        AnINScndValShdLbl(Ix) = New Label
                        AnINScndValShdLbl(Ix) = CType(Ctrl, Label)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Failures here are swallowed just as in CrtCalcLbl, so a gap in either array shows up
            ' only later, when that slot is used.
            If (False) Then
                MsgBox("CrtAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


End Class
End Namespace
