' Links the configuration tree to the tabbed configuration pages, and builds arrays of shadow
' labels that other code reads by number. RefreshTrVwCnfg turns a tree-node name into a sub-tab
' index on one of eight tab controls, plus a main-page code for SlctMainTab. CrtAllShdwLbl runs
' six label builders in a fixed order. The two builders shown here fill CalcShdLbl from fixed
' designer labels, and fill the analog-input arrays by parsing numbers from control names. Their
' errors are swallowed and are shown only when the debug flag is set.
Imports System.Management
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Resources
Imports MainND

Imports System.Windows.Forms.DataVisualization.Charting

Imports DK_MultiControls
Imports DT_Logo

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Top-level node i maps to main-page code (i+1)*10, and its child j maps to sub-tab j. For
    ''' example, the name of Nodes(3).Nodes(2) sets TbCntrl_EngineCnfg to tab 2 and calls
    ''' SlctMainTab(40). A name that matches no case changes nothing.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)

        ' Case expressions are checked from top to bottom and stop at the first match, so a
        ' duplicate node name resolves to the earlier branch. Every node indexed before the
        ' matching case must exist, or the lookup throws, and nothing in this method catches that.
        Select Case NdName

            ' A group node and its first child both open sub-tab 0 of the same tab control.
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

            ' The generator-side group, Nodes(1), maps ten children one-to-one onto
            ' TbCntrl_GensCnfg tabs 0 to 9 under page code 20.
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

            ' The engine group, Nodes(3), has the most mapped children: twelve, covering tabs 0 to
            ' 11 under page code 40.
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

            ' The digital-input group, Nodes(5), and the digital-output group, Nodes(6), each map
            ' only one child, and both go to tab 0.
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

            ' The communication group's four children map to tabs 0 to 3, as the trailing comments
            ' note.
            Case TrVw_MainConfig.Nodes(7).Name
                TbCntrl_CommCnfg.SelectedIndex = 0 'DiGicom
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(0).Name
                TbCntrl_CommCnfg.SelectedIndex = 0 'DiGicom
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(1).Name
                TbCntrl_CommCnfg.SelectedIndex = 1 'Modbus
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(2).Name
                TbCntrl_CommCnfg.SelectedIndex = 2 'Profibus
                SlctMainTab(80)

            Case TrVw_MainConfig.Nodes(7).Nodes(3).Name
                TbCntrl_CommCnfg.SelectedIndex = 3 'Lon
                SlctMainTab(80)

        End Select
    End Sub

    ''' <summary>
    ''' Calls the builders in sequence. The two builders in this file catch their own exceptions, so
    ''' a failure inside them does not stop the builders called after them.
    ''' </summary>
    Public Sub CrtAllShdwLbl()

        CrtCalcLbl()
        CrtDigINLbl()
        CrtDigOUTLbl()
        CrtAnINLbl()
        CrtCntrLbl()
        CrtUsrPgLbl()

    End Sub

    ''' <summary>
    ''' Maps fixed slot numbers of CalcShdLbl to the designer labels that show measured values.
    ''' Other code can then update a reading by index instead of by control name.
    ''' </summary>
    Sub CrtCalcLbl()
        Try

            Dim i As Integer
            ' Fills all 165 slots (0 to 164) with placeholder labels first. Indices that get no
            ' designer label below (52, 53, 58 to 68, 72 to 76, 82 to 90, and 92 up) therefore
            ' still hold a Label rather than Nothing. The array must allow index 164, or the loop
            ' throws and no mapping happens.
            For i = 0 To 164
                CalcShdLbl(i) = New Label
            Next

            ' Slots are grouped by quantity, with three mains phases followed by three generator
            ' phases. For example, 0 to 2 are mains L-N voltage, 3 to 5 generator L-N, and 6 to 11
            ' the L-L voltages. Each assignment stores a reference to the on-screen label,
            ' replacing the placeholder.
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
            CalcShdLbl(12) = Lbl_Mains_Val_A_L1
            CalcShdLbl(13) = Lbl_Mains_Val_A_L2
            CalcShdLbl(14) = Lbl_Mains_Val_A_L3
            CalcShdLbl(15) = Lbl_Gen_Val_A_L1
            CalcShdLbl(16) = Lbl_Gen_Val_A_L2
            CalcShdLbl(17) = Lbl_Gen_Val_A_L3
            ' Neutral current breaks the triplet pattern: one mains slot (18) and one generator
            ' slot (19). Each per-phase group after it is followed by a mains total and then a
            ' generator total.
            CalcShdLbl(18) = Lbl_Mains_Val_A_NCur
            CalcShdLbl(19) = Lbl_Gen_Val_A_NCur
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

            ' Slots 52 and 53 are skipped and keep their placeholders.
            CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA
            CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA

            CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV
            CalcShdLbl(57) = Lbl_Engine_Val_V_BatV

            ' The three analog-input value labels take slots 69 to 71.
            CalcShdLbl(69) = Lbl_AnIN_Val_IN1
            CalcShdLbl(70) = Lbl_AnIN_Val_IN2
            CalcShdLbl(71) = Lbl_AnIN_Val_IN3

            CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs
            CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp
            CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl
            CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp
            CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp

            ' Engine speed is the highest mapped slot. Everything from 92 to 164 stays a
            ' placeholder.
            CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd

        Catch ex As Exception
            ' The message appears only when CrtDbgExcptnChKBool is set. Otherwise the method
            ' returns quietly, keeping any slots assigned before the failure.
            If CrtDbgExcptnChKBool Then MsgBox("CrtCalcLbl() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Fills AnINFncShdLbl and AnINScndValShdLbl by scanning label names for a prefix followed by a
    ''' one-based input number.
    ''' </summary>
    Sub CrtAnINLbl()
        Try
            Dim FncCntrlNmStr As String = "Lbl_AnIN_Fnc_IN"
            Dim ValCntrlNmStr As String = "Lbl_AnIN_Val2_IN"

            Dim Indx_Int As Integer
            ' Only the direct children of the first control on TbPg_AnINScd are scanned. Labels
            ' nested deeper, or placed on another container, are not found.
            For Each foundObject As Control In TbPg_AnINScd.Controls(0).Controls
                If (TypeOf (foundObject) Is Label) Then
                    ' InStr returns a one-based position, or 0 when the text is absent, so this is
                    ' a "contains" test. The Substring below, however, strips the prefix length
                    ' from the start of the name.
                    If (InStr(foundObject.Name, FncCntrlNmStr) <> 0) Then

                        ' For example, "Lbl_AnIN_Fnc_IN3" leaves "3", which gives index 2. A
                        ' suffix that is not numeric makes CInt throw. A number larger than the
                        ' array's upper bound throws on the next line. Either case jumps to the
                        ' Catch and skips both loops' remaining work.
                        Indx_Int = CInt(foundObject.Name.Substring(FncCntrlNmStr.Length, foundObject.Name.Length - FncCntrlNmStr.Length)) - 1

                        AnINFncShdLbl(Indx_Int) = New Label
                        ' The slot ends up holding the found control itself, so later writes
                        ' through the array change that visible label.
                        AnINFncShdLbl(Indx_Int) = foundObject

                    End If
                End If
            Next

            ' This second pass runs only if the first pass finished without an exception. It
            ' repeats the scan for the second-value labels.
            For Each foundObject As Control In TbPg_AnINScd.Controls(0).Controls
                If (TypeOf (foundObject) Is Label) Then
                    If (InStr(foundObject.Name, ValCntrlNmStr) <> 0) Then

                        ' For example, "Lbl_AnIN_Val2_IN1" gives index 0. The prefixes differ at
                        ' "Fnc" and "Val2", so no label matches both passes.
                        Indx_Int = CInt(foundObject.Name.Substring(ValCntrlNmStr.Length, foundObject.Name.Length - ValCntrlNmStr.Length)) - 1

                        AnINScndValShdLbl(Indx_Int) = New Label
                        AnINScndValShdLbl(Indx_Int) = foundObject

                    End If
                End If
            Next

        Catch ex As Exception
            ' As in CrtCalcLbl, the failure is shown only under the debug flag, and arrays already
            ' partly filled are left as they are.
            If CrtDbgExcptnChKBool Then MsgBox("CrtAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)

        End Try

    End Sub

End Class

End Namespace
