' Links the configuration tree to the tab pages on the form, and builds the indexed label arrays
' that other code writes readings into. RefreshTrVwCnfg takes a tree node's name, picks a page on
' one of eight tab controls and passes a fixed code to SlctMainTab. CrtAllShdwLbl runs the label
' builders in a fixed order. CrtCalcLbl fills CalcShdLbl by fixed slot numbers. CrtAnINLbl fills
' the analog input arrays from numbers in the label names. Both builders end silently on any
' exception, so a failure leaves the later slots unbound.
Option Explicit On

Imports System.IO.File
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Xml.Linq
Imports System.Security.AccessControl
Imports System.Threading.Thread
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a node name from TrVw_MainConfig into a tab selection. Root node k selects page 0 of
    ''' its tab control and calls SlctMainTab with 10*(k+1). Child j of that root selects page j of
    ''' the same control. For example, the name of Nodes(3).Nodes(2) gives TbCntrl_EngineCnfg page 2
    ''' and SlctMainTab(40). A name that matches no case changes nothing.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)

        ' The Case expressions are tested from top to bottom, and each one indexes the live tree.
        ' So the tree must hold every node listed before the matching case, or Nodes(...) throws
        ' here; nothing in this method catches it. If two nodes share a name, the earlier case
        ' wins.
        Select Case NdName
            ' Selecting a root node opens the first page, the same result as selecting its first
            ' child.
            Case TrVw_MainConfig.Nodes(0).Name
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

            ' The tab controls for each root are separate, so the page index restarts at 0 under
            ' every root.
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

            ' Nodes 5 and 6 each list only one child, so only page 0 of TbCntrl_DigINCnfg and
            ' TbCntrl_DigOUTCnfg can be reached from here.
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

            ' This is the last case. Deeper nodes, and children past the listed indices, match
            ' nothing.
            Case TrVw_MainConfig.Nodes(7).Nodes(4).Name
                TbCntrl_CommCnfg.SelectedIndex = 4
                SlctMainTab(80)

        End Select

    End Sub

    'Part of Application Start UP 
    Public Sub CrtAllShdwLbl()

        ' The calls run in this order at start-up, and each one fills its own label array.
        ' CrtCalcLbl and CrtAnINLbl each end silently on their first exception, so an error there
        ' leaves part of their array unset without stopping the later calls.
        Call CrtCalcLbl()

        Call CrtDigINLbl()

        Call CrtDigOUTLbl()

        Call CrtAnINLbl()

        Call CrtCntrLbl()

        Call CrtUsrPgLbl()

    End Sub

    ''' <summary>
    ''' Binds each slot of CalcShdLbl to the form label that shows that calculated value. Code that
    ''' writes readings by slot number then reaches the right label on screen.
    ''' </summary>
    Public Sub CrtCalcLbl()

        ' Any exception, such as an array shorter than 165 slots, is swallowed. Every assignment
        ' after the failing one is skipped.
        Try
            Dim i As Integer = 0
            ' With MaxIx at 164, the loop writes slots 0 to 164, so CalcShdLbl must hold at least
            ' 165 elements.
            Dim MaxIx As Integer = 164

            'Calculated Values
            For i = 0 To MaxIx Step 1
                ' Every slot gets a fresh Label first, so no slot is Nothing. The labels made here
                ' are not added to any control collection, so slots that are not reassigned below
                ' write to labels that never appear on the form.
                CalcShdLbl(i) = New Label
            Next

            'AC Bus 
            CalcShdLbl(0) = Lbl_Mains_Val_V_L1N              'Main ADC Volt Harm 1 L1
            CalcShdLbl(1) = Lbl_Mains_Val_V_L2N              'Main ADC Volt Harm 2 L1
            CalcShdLbl(2) = Lbl_Mains_Val_V_L3N              'Main ADC Volt Harm 3 L1
            CalcShdLbl(3) = Lbl_Gen_Val_V_L1N                'Gen ADC Volt Harm 1 L1
            CalcShdLbl(4) = Lbl_Gen_Val_V_L2N                'Gen ADC Volt Harm 2 L1
            CalcShdLbl(5) = Lbl_Gen_Val_V_L3N                'Gen ADC Volt Harm 3 L1
            CalcShdLbl(6) = Lbl_Mains_Val_V_L12              'Main ADC Volt Harm 1 L2
            CalcShdLbl(7) = Lbl_Mains_Val_V_L21              'Main ADC Volt Harm 2 L2
            CalcShdLbl(8) = Lbl_Mains_Val_V_L31              'Main ADC Volt Harm 3 L2
            CalcShdLbl(9) = Lbl_Gen_Val_V_L12                'Gen ADC Volt Harm 1 L2
            CalcShdLbl(10) = Lbl_Gen_Val_V_L21               'Gen ADC Volt Harm 2 L2
            CalcShdLbl(11) = Lbl_Gen_Val_V_L31               'Gen ADC Volt Harm 3 L2

            CalcShdLbl(12) = Lbl_Mains_Val_A_L1              'Main ADC Current Harm 1 L1
            CalcShdLbl(13) = Lbl_Mains_Val_A_L2              'Main ADC Current Harm 2 L1
            CalcShdLbl(14) = Lbl_Mains_Val_A_L3              'Main ADC Current Harm 3 L1
            CalcShdLbl(15) = Lbl_Gen_Val_A_L1                'Gen ADC Current Harm 1 L1
            CalcShdLbl(16) = Lbl_Gen_Val_A_L2                'Gen ADC Current Harm 2 L1
            CalcShdLbl(17) = Lbl_Gen_Val_A_L3                'Gen ADC Current Harm 3 L1
            CalcShdLbl(18) = Lbl_Mains_Val_A_NCur            'Main ADC Current Harm 1 N
            ' This slot comes from the HarmChnIxMax constant, not a literal. Changing that
            ' constant moves the label, and it can overwrite another slot or leave a placeholder
            ' in its place.
            CalcShdLbl(HarmChnIxMax) = Lbl_Gen_Val_A_NCur    'Gen ADC Current Harm 1 N

            CalcShdLbl(20) = Lbl_Mains_Val_kW_L1             'Mains kW L1
            CalcShdLbl(21) = Lbl_Mains_Val_kW_L2             'Mains kW L2
            CalcShdLbl(22) = Lbl_Mains_Val_kW_L3             'Mains kW L3
            CalcShdLbl(23) = Lbl_Gen_Val_kW_L1               'Gen kW L1
            CalcShdLbl(24) = Lbl_Gen_Val_kW_L2               'Gen kW L2
            CalcShdLbl(25) = Lbl_Gen_Val_kW_L3               'Gen kW L3
            CalcShdLbl(26) = Lbl_Mains_Val_kW_Tot            'Mains kW Tot
            CalcShdLbl(27) = Lbl_Gen_Val_kW_Tot              'Gen kW Tot

            CalcShdLbl(28) = Lbl_Mains_Val_kVAr_L1           'Mains kVAr L1
            CalcShdLbl(29) = Lbl_Mains_Val_kVAr_L2           'Mains kVAr L2
            CalcShdLbl(30) = Lbl_Mains_Val_kVAr_L3           'Mains kVAr L3
            CalcShdLbl(31) = Lbl_Gen_Val_kVAr_L1             'Gen kVAr L1
            CalcShdLbl(32) = Lbl_Gen_Val_kVAr_L2             'Gen kVAr L2
            CalcShdLbl(33) = Lbl_Gen_Val_kVAr_L3             'Gen kVAr L3
            CalcShdLbl(34) = Lbl_Mains_Val_kVAr_Tot          'Mains kVAr Tot
            CalcShdLbl(35) = Lbl_Gen_Val_kVAr_Tot            'Gen kVAr Tot

            CalcShdLbl(36) = Lbl_Mains_Val_kVA_L1            'Mains kVA L1
            CalcShdLbl(37) = Lbl_Mains_Val_kVA_L2            'Mains kVA L2
            CalcShdLbl(38) = Lbl_Mains_Val_kVA_L3            'Mains kVA L3
            CalcShdLbl(39) = Lbl_Gen_Val_kVA_L1              'Gen kVA L1
            CalcShdLbl(40) = Lbl_Gen_Val_kVA_L2              'Gen kVA L2
            CalcShdLbl(41) = Lbl_Gen_Val_kVA_L3              'Gen kVA L3
            CalcShdLbl(42) = Lbl_Mains_Val_kVA_Tot           'Mains kVA Tot
            CalcShdLbl(43) = Lbl_Gen_Val_kVA_Tot             'Gen kVA Tot

            CalcShdLbl(44) = Lbl_Mains_Val_Pf_L1             'Mains Power Factor L1
            CalcShdLbl(45) = Lbl_Mains_Val_Pf_L2             'Mains Power Factor L2
            CalcShdLbl(46) = Lbl_Mains_Val_Pf_L3             'Mains Power Factor L3
            CalcShdLbl(47) = Lbl_Gen_Val_Pf_L1               'Gen Power Factor L1
            CalcShdLbl(48) = Lbl_Gen_Val_Pf_L2               'Gen Power Factor L2
            CalcShdLbl(49) = Lbl_Gen_Val_Pf_L3               'Gen Power Factor L3
            CalcShdLbl(50) = Lbl_Mains_Val_Pf_Tot            'Main Power Factor Ttl 
            CalcShdLbl(51) = Lbl_Gen_Val_Pf_Tot              'Gen Power Factor Ttl 

            ' Slots 52 and 53 are skipped and keep their placeholders. The same holds for the gaps
            ' from 58 to 68, 72 to 76, 82 to 90, and 92 to 164.
            CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA             'Mains Freq
            CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA               'Gen Freq

            CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV          'ENGINE CHARG V
            CalcShdLbl(57) = Lbl_Engine_Val_V_BatV           'ENGINE BAT V

            ' Slots 69 to 71 link the analog input values into the same array as the bus and
            ' engine readings.
            CalcShdLbl(69) = Lbl_AnIN_Val_IN1                'AnIN IN1 
            CalcShdLbl(70) = Lbl_AnIN_Val_IN2                'AnIN IN2 
            CalcShdLbl(71) = Lbl_AnIN_Val_IN3                'AnIN IN3 

            CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs       'OIL PRESSURE
            CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp        'ENG TEMP
            CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl        'FUEL LEVEL
            CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp        'OIL TEMP
            CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp        'CNP TEMP

            ' Slot 91 is the last one bound to a form label.
            CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd       'ENG SPEED

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills AnINFncShdLbl and AnINScndValShdLbl from the labels inside the first child control of
    ''' TbPg_AnINScd. Each label's slot comes from the number at the end of its name, minus one, so
    ''' the order of controls on the form does not matter. If two labels carry the same number, the
    ''' one found last keeps the slot.
    ''' </summary>
    Public Sub CrtAnINLbl()

        Try
            Dim LblStr As String

            LblStr = "Lbl_AnIN_Fnc_IN"

            ' Only the direct children of Controls(0) are searched. Labels nested deeper, or
            ' placed straight on the tab page, are not found. A tab page with no child controls
            ' throws here, and the catch then leaves both arrays untouched.
            For Each aControl As Control In TbPg_AnINScd.Controls(0).Controls
                If TypeOf aControl Is Label Then
                    If InStr(aControl.Name, LblStr) <> 0 Then
                        ' The text after the prefix's 15 characters is parsed as a 1-based number.
                        ' For example, "Lbl_AnIN_Fnc_IN3" gives "3", which becomes slot 2. InStr
                        ' matches the prefix anywhere in the name, but Substring assumes it starts
                        ' the name. A name with no number after the prefix makes CInt throw, which
                        ' ends the whole method.
                        Dim Ix As Integer = CInt(aControl.Name.Substring(LblStr.Length, aControl.Name.Length - LblStr.Length)) - 1
                        AnINFncShdLbl(Ix) = New Label
                        ' The Label just created is replaced at once, so the slot ends up pointing
                        ' at the form's own label.
                        AnINFncShdLbl(Ix) = CType(aControl, Label)
                    End If
                End If
            Next

            ' The second pass uses a 16-character prefix. For example, "Lbl_AnIN_Val2_IN12" parses
            ' "12" and fills slot 11 of AnINScndValShdLbl.
            LblStr = "Lbl_AnIN_Val2_IN"

            For Each aControl As Control In TbPg_AnINScd.Controls(0).Controls
                If TypeOf aControl Is Label Then
                    If InStr(aControl.Name, LblStr) <> 0 Then
                        ' Any exception from the first pass skips this pass entirely, because both
                        ' passes share one Try.
                        Dim Ix As Integer = CInt(aControl.Name.Substring(LblStr.Length, aControl.Name.Length - LblStr.Length)) - 1
                        AnINScndValShdLbl(Ix) = New Label
                        AnINScndValShdLbl(Ix) = CType(aControl, Label)
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
