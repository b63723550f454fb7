' Maps nodes of the configuration tree to pages of the configuration tab controls, and fills
' arrays of "shadow" labels that point at labels already placed on the form. RefreshTrVwCnfg
' compares a node name against the names of nodes at fixed positions in TrVw_MainConfig. On a
' match it selects a page in the matching inner tab control, then calls SlctMainTab with a group
' code from 10 to 80. CrtAllShdwLbl runs the label builders in turn. CrtCalcLbl binds fixed slots
' of CalcShdLbl to named labels, while CrtAnINLbl finds labels by name prefix and places each at
' the index given by its numeric suffix.
Namespace D9001D
Partial Public Class MainFrm_D100
  Inherits System.Windows.Forms.Form

#Region "Main Tab Page Buttons"
  ''' <summary>
  ''' Takes a node name and opens the matching page. A parent node opens page 0 of its group, the
  ''' same page as its first child. Child n opens page n. A name that matches no case does nothing.
  ''' </summary>
  Private Sub RefreshTrVwCnfg(ByVal NdName As String)

    ' Each Case reads a node name from the tree at call time, and cases are tried in order until
    ' one matches. If the tree lacks a node at a referenced position, reaching that case throws,
    ' and this method has no Try. If two nodes share a name, the first case wins.
    Select Case NdName

      '--- NODE : Device Config ---
      Case TrVw_MainConfig.Nodes.Item(0).Name
        ' The inner page is set before SlctMainTab is called, so the chosen page is already
        ' selected when the main tab is switched.
        TbCntrl_DevCnfg.SelectedIndex = 0
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(0).Name
        TbCntrl_DevCnfg.SelectedIndex = 0
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(1).Name
        TbCntrl_DevCnfg.SelectedIndex = 1
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(2).Name
        TbCntrl_DevCnfg.SelectedIndex = 2
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(3).Name
        TbCntrl_DevCnfg.SelectedIndex = 3
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(4).Name
        TbCntrl_DevCnfg.SelectedIndex = 4
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(5).Name
        TbCntrl_DevCnfg.SelectedIndex = 5
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(6).Name
        TbCntrl_DevCnfg.SelectedIndex = 6
        SlctMainTab(10)

      Case TrVw_MainConfig.Nodes.Item(0).Nodes.Item(7).Name
        TbCntrl_DevCnfg.SelectedIndex = 7
        SlctMainTab(10)

        '--- NODE : Generator Config ---
      Case TrVw_MainConfig.Nodes.Item(1).Name
        ' The generator group has children 0 to 9 and uses group code 20.
        TbCntrl_GensCnfg.SelectedIndex = 0
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(0).Name
        TbCntrl_GensCnfg.SelectedIndex = 0
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(1).Name
        TbCntrl_GensCnfg.SelectedIndex = 1
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(2).Name
        TbCntrl_GensCnfg.SelectedIndex = 2
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(3).Name
        TbCntrl_GensCnfg.SelectedIndex = 3
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(4).Name
        TbCntrl_GensCnfg.SelectedIndex = 4
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(5).Name
        TbCntrl_GensCnfg.SelectedIndex = 5
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(6).Name
        TbCntrl_GensCnfg.SelectedIndex = 6
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(7).Name
        TbCntrl_GensCnfg.SelectedIndex = 7
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(8).Name
        TbCntrl_GensCnfg.SelectedIndex = 8
        SlctMainTab(20)

      Case TrVw_MainConfig.Nodes.Item(1).Nodes.Item(9).Name
        TbCntrl_GensCnfg.SelectedIndex = 9
        SlctMainTab(20)

        '--- NODE : Mains Config ---
      Case TrVw_MainConfig.Nodes.Item(2).Name
        ' The mains group has children 0 to 4 and uses group code 30.
        TbCntrl_MainsCnfg.SelectedIndex = 0
        SlctMainTab(30)

      Case TrVw_MainConfig.Nodes.Item(2).Nodes.Item(0).Name
        TbCntrl_MainsCnfg.SelectedIndex = 0
        SlctMainTab(30)

      Case TrVw_MainConfig.Nodes.Item(2).Nodes.Item(1).Name
        TbCntrl_MainsCnfg.SelectedIndex = 1
        SlctMainTab(30)

      Case TrVw_MainConfig.Nodes.Item(2).Nodes.Item(2).Name
        TbCntrl_MainsCnfg.SelectedIndex = 2
        SlctMainTab(30)

      Case TrVw_MainConfig.Nodes.Item(2).Nodes.Item(3).Name
        TbCntrl_MainsCnfg.SelectedIndex = 3
        SlctMainTab(30)

      Case TrVw_MainConfig.Nodes.Item(2).Nodes.Item(4).Name
        TbCntrl_MainsCnfg.SelectedIndex = 4
        SlctMainTab(30)

        '--- NODE : Engine Config ---
      Case TrVw_MainConfig.Nodes.Item(3).Name
        ' The engine group is the largest: children 0 to 11, group code 40.
        TbCntrl_EngineCnfg.SelectedIndex = 0
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(0).Name
        TbCntrl_EngineCnfg.SelectedIndex = 0
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(1).Name
        TbCntrl_EngineCnfg.SelectedIndex = 1
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(2).Name
        TbCntrl_EngineCnfg.SelectedIndex = 2
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(3).Name
        TbCntrl_EngineCnfg.SelectedIndex = 3
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(4).Name
        TbCntrl_EngineCnfg.SelectedIndex = 4
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(5).Name
        TbCntrl_EngineCnfg.SelectedIndex = 5
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(6).Name
        TbCntrl_EngineCnfg.SelectedIndex = 6
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(7).Name
        TbCntrl_EngineCnfg.SelectedIndex = 7
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(8).Name
        TbCntrl_EngineCnfg.SelectedIndex = 8
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(9).Name
        TbCntrl_EngineCnfg.SelectedIndex = 9
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(10).Name
        TbCntrl_EngineCnfg.SelectedIndex = 10
        SlctMainTab(40)

      Case TrVw_MainConfig.Nodes.Item(3).Nodes.Item(11).Name
        TbCntrl_EngineCnfg.SelectedIndex = 11
        SlctMainTab(40)

        '--- NODE : Sound Config ---
      Case TrVw_MainConfig.Nodes.Item(4).Name
        ' The sound group has children 0 to 2 and uses group code 50.
        TbCntrl_SndCnfg.SelectedIndex = 0
        SlctMainTab(50)

      Case TrVw_MainConfig.Nodes.Item(4).Nodes.Item(0).Name
        TbCntrl_SndCnfg.SelectedIndex = 0
        SlctMainTab(50)

      Case TrVw_MainConfig.Nodes.Item(4).Nodes.Item(1).Name
        TbCntrl_SndCnfg.SelectedIndex = 1
        SlctMainTab(50)

      Case TrVw_MainConfig.Nodes.Item(4).Nodes.Item(2).Name
        TbCntrl_SndCnfg.SelectedIndex = 2
        SlctMainTab(50)

        '--- NODE : Digital inputs Config ---
      Case TrVw_MainConfig.Nodes.Item(5).Name
        ' The digital input group (code 60) and the digital output group (code 70) each have only
        ' one child, and that child opens the same page 0 as its parent.
        TbCntrl_DigINCnfg.SelectedIndex = 0
        SlctMainTab(60)

      Case TrVw_MainConfig.Nodes.Item(5).Nodes.Item(0).Name
        TbCntrl_DigINCnfg.SelectedIndex = 0
        SlctMainTab(60)

        '--- NODE : Digital outputs Config ---
      Case TrVw_MainConfig.Nodes.Item(6).Name
        TbCntrl_DigOUTCnfg.SelectedIndex = 0
        SlctMainTab(70)

      Case TrVw_MainConfig.Nodes.Item(6).Nodes.Item(0).Name
        TbCntrl_DigOUTCnfg.SelectedIndex = 0
        SlctMainTab(70)

        '--- NODE : Control and communication ---
      Case TrVw_MainConfig.Nodes.Item(7).Name
        ' The control and communication group has children 0 to 3 and uses group code 80.
        TbCntrl_CommCnfg.SelectedIndex = 0
        SlctMainTab(80)

      Case TrVw_MainConfig.Nodes.Item(7).Nodes.Item(0).Name
        TbCntrl_CommCnfg.SelectedIndex = 0
        SlctMainTab(80)

      Case TrVw_MainConfig.Nodes.Item(7).Nodes.Item(1).Name
        TbCntrl_CommCnfg.SelectedIndex = 1
        SlctMainTab(80)

      Case TrVw_MainConfig.Nodes.Item(7).Nodes.Item(2).Name
        TbCntrl_CommCnfg.SelectedIndex = 2
        SlctMainTab(80)

      Case TrVw_MainConfig.Nodes.Item(7).Nodes.Item(3).Name
        TbCntrl_CommCnfg.SelectedIndex = 3
        SlctMainTab(80)

    End Select
  End Sub

#End Region

#Region "Create single shapes"
  ''' <summary>
  ''' Builds every shadow label array. CrtCalcLbl and CrtAnINLbl each catch their own exceptions, so
  ''' a failure inside either one does not stop the calls that follow it.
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
  ''' First fills all 165 slots (0 to 164) with new blank labels, then replaces chosen slots with
  ''' labels from the form. The loop needs CalcShdLbl to have an upper bound of at least 164, or the
  ''' Catch ends the method early. Slots never reassigned keep a blank label instead of Nothing, so
  ''' code walking the whole array finds an object in every slot. These slots are 52, 53, 58 to 68,
  ''' 72 to 76, 82 to 90, and 92 to 164.
  ''' </summary>
  Public Sub CrtCalcLbl()

    Dim i As Integer

    Try

      For i = 0 To 164
        CalcShdLbl(i) = New Label
      Next

      ' Each assignment stores the form's own label, so the slot and the visible label are the
      ' same object. Text set through the array therefore appears on screen.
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

      CalcShdLbl(18) = Lbl_Mains_Val_A_NCur
      ' This slot is indexed by HarmChnIxMax rather than a literal. If that value is not 19, slot
      ' 19 keeps its blank label and whichever slot HarmChnIxMax names is replaced.
      CalcShdLbl(HarmChnIxMax) = Lbl_Gen_Val_A_NCur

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

      ' Slots 52 and 53 are skipped and keep their blank labels.
      CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA
      CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA
      '-----
      '------- Screen Section1 -------
      '-----
      CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV
      CalcShdLbl(57) = Lbl_Engine_Val_V_BatV
      '-----
      '------- Screen Section2 -------
      '-----
      CalcShdLbl(69) = Lbl_AnIN_Val_IN1
      CalcShdLbl(70) = Lbl_AnIN_Val_IN2
      CalcShdLbl(71) = Lbl_AnIN_Val_IN3
      '-----
      '------- Screen Section3 -------
      '-----
      CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs
      CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp
      CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl
      CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp
      CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp
      '-----
      '------- Screen Section4 -------
      '-----
      CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd
    Catch ex As Exception
      ' The error is shown only when ShowErrInt is set; otherwise it is silently dropped. In both
      ' cases the slots filled before the failing step stay filled.
      If ShowErrInt Then MsgBox("CrtCalcLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try

  End Sub

  ''' <summary>
  ''' Fills AnINFncShdLbl and AnINScndValShdLbl from labels whose names end in a 1-based input
  ''' number. For example, "Lbl_AnIN_Fnc_IN3" gives suffix "3", which goes to index 2.
  ''' </summary>
  Public Sub CrtAnINLbl()

    Dim ctrl As Control
    Dim PrfxStr As String
    Dim SfxStr As String
    Dim IxInt As Integer

    Try
      '----- ANALOGUE INPUTs -----

      PrfxStr = "Lbl_AnIN_Fnc_IN"
      ' Only the direct children of the first control on TbPg_AnINScd are scanned. Labels inside
      ' nested containers are not found.
      For Each ctrl In TbPg_AnINScd.Controls.Item(0).Controls
        If TypeOf (ctrl) Is Label Then
          If InStr(ctrl.Name, PrfxStr) <> 0 Then
            ' InStr accepts the prefix anywhere in the name, but the suffix is cut starting at
            ' PrfxStr.Length. The number is therefore read correctly only when the name begins
            ' with the prefix.
            SfxStr = ctrl.Name.Substring(PrfxStr.Length, ctrl.Name.Length - PrfxStr.Length)
            ' A suffix that is not numeric makes CInt throw. A suffix of "0" gives index -1, which
            ' throws on the array store. Either way control jumps to the Catch, and the rest of
            ' both scans is skipped.
            IxInt = CInt(SfxStr) - 1
            AnINFncShdLbl(IxInt) = New Label
            ' The new label made on the previous line is replaced at once, so the slot ends up
            ' holding the form's label itself.
            AnINFncShdLbl(IxInt) = CType(ctrl, Label)
          End If
        End If
      Next

      ' A second pass over the same controls with the second-value prefix fills AnINScndValShdLbl
      ' by the same rule. These names do not contain the first prefix, so the two passes do not
      ' overlap.
      PrfxStr = "Lbl_AnIN_Val2_IN"
      For Each ctrl In TbPg_AnINScd.Controls.Item(0).Controls
        If TypeOf (ctrl) Is Label Then
          If InStr(ctrl.Name, PrfxStr) <> 0 Then
            SfxStr = ctrl.Name.Substring(PrfxStr.Length, ctrl.Name.Length - PrfxStr.Length)
            IxInt = CInt(SfxStr) - 1
            AnINScndValShdLbl(IxInt) = New Label
            AnINScndValShdLbl(IxInt) = CType(ctrl, Label)
          End If
        End If


      Next

    Catch ex As Exception
      ' Errors are reported the same way as in CrtCalcLbl. Labels stored before the failure stay
      ' in their arrays.
      If ShowErrInt Then MsgBox("CrtAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try
  End Sub
#End Region

End Class
End Namespace
