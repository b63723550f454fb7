Imports CDP4SCADA.Interop
Imports CDP4SCADA.BinDataFile
Imports CDP4SCADA
Imports GlblConst_D102
Imports GlblConst_D102_SX
Imports GlblConst_D102_MD
Imports GlblConst_D102VarConstTbl
Imports GlblVar_D102
Imports GlblVar_D102_SX
Imports GlblVar_D102_MD
Imports GlblVar_D102_MX
Imports GlblSub_D102
Imports GlblFnSub_D102
Imports GlblSub_D102_MalibuMaxAce
Imports GlblFnSub_D102_MalibuMaxAce
Imports GlblVar_D102_MalibuMaxAce
Imports ClsDEEPSEA_ESIBridge
Imports D9001D.IrnFPGA_D102bRAMDef_MalibuMaxACE


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form


#Region "ELCPRM Load/Save Functions"
    ' 18.06.2018
    Private Sub GetPageGensConfig()
        ' Gen Param Reading (Starts from Page[0] Addr[150] 50th item in Page[0][SREGPARAM])
        ' GROUP - 0 (Page[0] Address[150-155]) 8 Bytes
        ' GROUP - 1 (Page[0] Address[156-169]) 22 Bytes
        ' GROUP - 2 (Page[0] Address[170-175]) 8 Bytes
        ' GROUP - 3 (Page[0] Address[176-857]) 36 Bytes
        ' GROUP - 4 (Page[0] Address[858-861]) 6 Bytes
        ' GROUP - 5 (Page[0] Address[1058-1059]) 4 Bytes
        ' GROUP - 5 (Page[0] Address[1062-1069]) 10 Bytes
        ' GENERAL PROTECTIONS
        ' Below Argument List
        ' Param 1  :   00  ---> Phase Order Check   ---> CnfgElcPrm.BitParam[0]
        ' Param 2  :   01  ---> Gens Aux.CB Alr.Lvl ---> CnfgElcPrm.BitParam[0]
        ' Param 3  :   02  ---> Mains Aux.CB Alr.Lvl---> CnfgElcPrm.BitParam[0]
        ' Param 4  :   03  ---> Gens Volt. Hyst     ---> CnfgPrgPrm.SRegParam[17]
        ' Param 5  :   04  ---> Gens VT Primary     ---> CnfgElcPrm.SRegParam[0]
        ' Param 6  :   05  ---> Gens VT Trns.Rat.   ---> CnfgElcPrm.SRegParam[1]
        ' Param 7  :   06  ---> Gens Nom. Vlt.1     ---> CnfgElcPrm.SRegParam[2]
        ' Param 8  :   07  ---> Gens Nom. Frq.1     ---> CnfgElcPrm.SRegParam[3]
        ' Param 9  :   08  ---> Gens Nom. Vlt.2     ---> CnfgElcPrm.SRegParam[4]
        ' Param 10 :   09  ---> Gens Nom. Frq.2     ---> CnfgElcPrm.SRegParam[5]
        ' GENERAL PROTECTIONS
        ' Below Argument List
        ' Param 1  :   00  ---> Gens L. Vlt Wrn.Lim ---> CnfgElcPrm.SRegParam[12]
        ' Param 2  :   01  ---> Gens L.Vlt ShtD.Lim ---> CnfgElcPrm.SRegParam[13]
        ' Param 3  :   02  ---> Gens H. Vlt Wrn.Lim ---> CnfgElcPrm.SRegParam[14]
        ' Param 4  :   03  ---> Gens H.Vlt ShtD.Lim ---> CnfgElcPrm.SRegParam[15]
        ' Param 5  :   04  ---> Gens Vlt FlTmr      ---> CnfgElcPrm.SRegParam[16]
        ' Param 6  :   05  ---> Gens L. Frq Wrn.Lim ---> CnfgElcPrm.SRegParam[17]
        ' Param 7  :   06  ---> Gens L.Frq ShtD.Lim ---> CnfgElcPrm.SRegParam[18]
        ' Param 8  :   07  ---> Gens H. Frq Wrn.Lim ---> CnfgElcPrm.SRegParam[19]
        ' Param 9  :   08  ---> Gens H.Frq ShtD.Lim ---> CnfgElcPrm.SRegParam[20]
        ' Param 10 :   09  ---> Gens Frq. Fl.Tim.   ---> CnfgElcPrm.SRegParam[21]
        ' GENERAL PROTECTIONS
        ' Below Argument List
        ' Param 1  :   00  ---> Unbl.It. Volt.Set   ---> CnfgElcPrm.SRegParam[27]
        ' Param 2  :   01  ---> Unbl.Vlt. Act.      ---> CnfgElcPrm.SRegParam[28]
        ' Param 3  :   02  ---> Unbl.Current Set    ---> CnfgElcPrm.SRegParam[29]
        ' Param 4  :   03  ---> Unbl.Current Act.   ---> CnfgElcPrm.SRegParam[30]
        ' Param 5  :   04  ---> Rev.Pwr.War.Set     ---> CnfgElcPrm.SRegParam[31]
        ' Param 6  :   05  ---> Rev.Pwr.Load Set    ---> CnfgElcPrm.SRegParam[32]
        ' Param 7  :   06  ---> Gens Phs. Rev. War. ---> CnfgElcPrm.SRegParam[33]
        ' Param 8  :   07  ---> Overcurrent.Warn.   ---> CnfgElcPrm.SRegParam[34]
        ' Param 9 :    08  ---> Overcurrent.Fault.  ---> CnfgElcPrm.SRegParam[35]
        ' Param 10 :   09  ---> Overcurrent Act.    ---> CnfgElcPrm.SRegParam[36]
        ' GROUP - 3 (Page[0] Address[176-857])
        ' Below Argument List
        ' Param 1 :   00  --->     Multiplication   ---> CnfgElcPrm.SRegParam[37]
        ' Param 2 :   01  --->     Overld. Load Dpg ---> CnfgElcPrm.SRegParam[38]
        ' Param 3 :   02  --->     Overld. Timer    ---> CnfgElcPrm.SRegParam[39]
        ' Param 4 :   03  --->     Load Sh. LoadLmt ---> CnfgElcPrm.SRegParam[40]
        ' Param 5 :   04  --->     Load Sh. AddLimt ---> CnfgElcPrm.SRegParam[41]
        ' Param 6 :   05  --->     Load Sh. AddDelTm---> CnfgElcPrm.SRegParam[42]
        ' Param 7 :   06  --->     Load Sh. AddSbDTm---> CnfgElcPrm.SRegParam[43]
        ' Param 7 Has Different Args
        ' Param 8 :   07  --->     Live Line Wait_T ---> CnfgElcPrm.SRegParam[45]
        ' GROUP - 4 (Page[0] Address[858-861])
        ' Below Argument List
        ' Param 1 :   00  --->       Gens Con Type  ---> CnfgElcPrm.SRegParam[47]
        ' Param 1 :   00  --->       CB Trns Tmr    ---> CnfgElcPrm.SRegParam[53]
        ' Param 2 :   01  --->       CB Cls Pls Tmr ---> CnfgElcPrm.SRegParam[54]
        ' Param 3 :   02  --->       CB OpPls Tmr   ---> CnfgElcPrm.SRegParam[55]
        ' Param 4 :   03  --->       CB UV. Coil Tmr---> CnfgElcPrm.SRegParam[56]
        ' Param 5 :   04  --->       CBClOp FlLim Tmr--->CnfgElcPrm.SRegParam[57]
        ' GROUP - 5 (Page[0] Address[1056-1057])
        ' Below Argument List
        ' Param 1 :   00  --->       Mult Load Subtract Timer  ---> CnfgEngPrm.SRegParam[73]
        ' Param 2 :   01  --->       Mult Load Add Timer       ---> CnfgEngPrm.SRegParam[74]
        ' GROUP - 12 (Page[0] Address[1120-1127])
        ' Below Argument List
        ' Param 1 :   00  --->       Mult Load Sub Start Timer  ---> CnfgEngPrm.SRegParam[80]
        ' Param 2 :   01  --->       Mult Load Sub Wait Timer   ---> CnfgEngPrm.SRegParam[81]
        ' Param 3 :   02  --->       Mult Load Add Start Timer  ---> CnfgEngPrm.SRegParam[82]
        ' Param 4 :   03  --->       Mult Load Add Wait Timer   ---> CnfgEngPrm.SRegParam[83]
        ' GROUP - 0 (Page[1] Address[18-23])
        ' Below Argument List
        ' Param 1 :   00  --->       Nominal Voltage 2  ---> CnfgElcPrm.DRegParam[0]
        ' Param 2 :   01  --->       Nominal Freq. 2   ---> CnfgElcPrm.DRegParam[1]
        ' Param 3 :   02  --->       Nominal Ocr. 2   ---> CnfgElcPrm.DRegParam[2]
        ' GROUP - 1 (Page[1] Address[36-37])
        ' Below Argument List
        ' Param 1 :   00  --->       Nominal Rpm Set   ---> CnfgEngPrm.DRegParam[0]
        ' GROUP - 2 (Page[1] Address[46-47])
        ' Below Argument List
        ' Param 1 :   00  --->       OverLd.WarnWrnLmt ---> CnfgElcPrm.DRegParam[4]
        ' GROUP - 0 (Page[1] Address[92-92])
        ' Below Argument List
        ' Param 1 :   00  --->      Unbalance/V. Ng Timer ---> CnfgEngPrm.SRegParam[92]
        ' GROUP - 0 (Page[1] Address[102-102])
        ' Below Argument List
        ' Param 1 :   00  --->     Ovr.Current Timer---> CnfgElcPrm.DRegParam[10]
        ' GROUP - 4 (Page[1] Address[106-111])
        ' Below Argument List
        ' Param 1 :   00  --->      Unbalance. I. Timer ---> CnfgEngPrm.SRegParam[91]
        Try
            ' The word is read first so that bits this method does not set keep their stored
            ' values. Only bits 1 to 3 change here. Bit 0 of the same word is the mains phase
            ' order check, which GetPageMainsConfig sets.
            Dim RdU16TmpVal As UInt16 = CnfgElcPrm.BitParam(0)


            ' Gens Phase Order Check( S_Checked / H_UnChecked )
            If (ChckBx_Cnfg_Gens_PhsOrdr.Checked = True) Then
                ' The set and clear branches name the same bit, so the checkbox alone decides bit
                ' 1 whatever it held before.
                RdU16TmpVal = RdU16TmpVal Or BSET(1)
            Else
                RdU16TmpVal = RdU16TmpVal And BCLR(1)
            End If

            ' Any index above 0 counts as shutdown, so a third entry in the list would also set
            ' the bit. With nothing selected the index is -1, and the bit is cleared as a warning.
            If (CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0) Then
                ' Hard -> Shut Down ( Bit Value ---> 1 )
                RdU16TmpVal = RdU16TmpVal Or BSET(2)
            Else
                ' Soft -> Warning ( Bit Value ---> 0 )
                RdU16TmpVal = RdU16TmpVal And BCLR(2)
            End If
            If (CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0) Then
                ' Hard -> Shut Down ( Bit Value ---> 1 )
                RdU16TmpVal = RdU16TmpVal Or BSET(3)
            Else
                ' Soft -> Warning ( Bit Value ---> 0 )
                RdU16TmpVal = RdU16TmpVal And BCLR(3)
            End If

            ' The word is stored once, after all three bits are decided. If an exception is thrown
            ' before this line, the stored word keeps its old value.
            CnfgElcPrm.BitParam(0) = RdU16TmpVal

            ' General Protections
            CnfgPrgPrm.SRegParam(17) = Convert.ToUInt16((NumUpDwn_Cnfg_GnVltHys.Value))
            CnfgElcPrm.SRegParam(0) = Convert.ToUInt16((NumUpDwn_Cnfg_GnCTPrm.Value))
            ' The factor of 10 keeps one decimal place in an integer register, so 400.5 becomes
            ' 4005. Convert.ToUInt16 rounds to the nearest whole number, and halves go to the even
            ' one, so 230.25 gives 2302. Values below zero or above 6553.5 throw
            ' OverflowException.
            CnfgElcPrm.SRegParam(1) = Convert.ToUInt16((NumUpDwn_Cnfg_GnVltTrns.Value * 10))
            CnfgElcPrm.SRegParam(2) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomVlt1.Value * 10))
            CnfgElcPrm.SRegParam(3) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomFrq1.Value * 10))
            CnfgElcPrm.SRegParam(4) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomVlt2.Value * 10))
            CnfgElcPrm.SRegParam(5) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomFrq2.Value * 10))

            ' General Protections
            ' 28.08.2018
            CnfgElcPrm.SRegParam(12) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLVltWrn.Value * 10) + 1000)
            ' Limits are scaled by 10 and shifted by 1000 so that negative settings fit an
            ' unsigned register. -12.5 is stored as 875, 0 as 1000 and 15.0 as 1150. Below -100.0
            ' the sum is negative and the conversion throws.
            CnfgElcPrm.SRegParam(13) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLVltShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(14) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHVltWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(15) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHVltShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(16) = Convert.ToUInt16((NumUpDwn_Cnfg_GnVltFlTmr.Value))

            ' This is register 17 of the CnfgElcPrm table. The hysteresis written above went to
            ' register 17 of CnfgPrgPrm, a separate table, so neither overwrites the other.
            CnfgElcPrm.SRegParam(17) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLFrqWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(18) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLFrqShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(19) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHFrqWrn.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(20) = Convert.ToUInt16((NumUpDwn_Cnfg_GnHFrqShd.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(21) = Convert.ToUInt16((NumUpDwn_Cnfg_GnFrqFlTmr.Value))

            ' General Protections
            CnfgElcPrm.SRegParam(27) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' The list position is stored as the register value, so reordering the items in this
            ' list changes what the controller receives. Unlike the pole count, there is no guard
            ' here for an index of -1.
            CnfgElcPrm.SRegParam(28) = CUShort(CmbBx_Cnfg_GnUnBlAct.SelectedIndex)

            ' 28.08.2018
            CnfgElcPrm.SRegParam(29) = Convert.ToUInt16(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            ' Same rule as above: the register holds the list position.
            CnfgElcPrm.SRegParam(30) = CUShort(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex)

            CnfgElcPrm.SRegParam(31) = Convert.ToUInt16((NumUpDwn_Cnfg_GnRvPwWrn.Value))
            CnfgElcPrm.SRegParam(32) = Convert.ToUInt16((NumUpDwn_Cnfg_GnRvPwLdDmp.Value))
            CnfgElcPrm.SRegParam(33) = Convert.ToUInt16((NumUpDwn_Cnfg_GnRvPwTmr.Value))
            ' The overcurrent limits are stored unscaled, so any decimal part is rounded away.
            CnfgElcPrm.SRegParam(34) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur1.Value)
            CnfgElcPrm.SRegParam(35) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCur2.Value)
            CnfgElcPrm.SRegParam(36) = CUShort(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex)

            ' 22.08.2018
            ' Load Share Config
            CnfgElcPrm.SRegParam(37) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            CnfgElcPrm.SRegParam(38) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(39) = Convert.ToUInt16(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            CnfgElcPrm.SRegParam(40) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(41) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(42) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' Doubling stores this delay in half steps: 2.5 becomes 5, and 2.25 becomes 4 after
            ' rounding to even.
            CnfgElcPrm.SRegParam(43) = Convert.ToUInt16(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)

            ' 28.08.2018
            CnfgElcPrm.SRegParam(45) = Convert.ToUInt16((NumUpDwn_Cnfg_GnLnWait_Tmr.Value))

            ' ###################### CB Configuration ##########################
            CnfgElcPrm.SRegParam(47) = CUShort(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex)
            ' The CB timers keep one decimal place, so 0.5 becomes 5.
            CnfgElcPrm.SRegParam(53) = Convert.ToUInt16((NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10))
            CnfgElcPrm.SRegParam(54) = Convert.ToUInt16((NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10))
            CnfgElcPrm.SRegParam(55) = Convert.ToUInt16((NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10))
            CnfgElcPrm.SRegParam(56) = Convert.ToUInt16((NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10))
            ' This failure limit is doubled rather than multiplied by 10 like the pulse timers
            ' above, so it has half-unit resolution: 3.5 becomes 7.
            CnfgElcPrm.SRegParam(57) = Convert.ToUInt16((NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2))

            ' 22.08.2018
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16((NumUpDwn_MultiLoadSubstract.Value))
            ' GetPageEngineConfig writes the same six load add and subtract registers from the
            ' same controls. The result is the same whichever runs last, but a change to this
            ' mapping must be made in both places.
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16((NumUpDwn_MultiLoadAdd.Value))
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16((NumUpDwn_MultiLoadSubstractionStart.Value))
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16((NumUpDwn_MultiLoadSubstractionWait.Value))
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16((NumUpDwn_MultiLoadAddStart.Value))
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16((NumUpDwn_MultiLoadAddWait.Value))

            ' 18.06.2018
            ' GROUP - 0 (Page[1] Address[18-23])
            ' Below Argument List
            ' Param 1 :   00  --->       Nominal Voltage  ---> CnfgElcPrm.DRegParam[0]
            ' Param 2 :   01  --->       Nominal Freq.   ---> CnfgElcPrm.DRegParam[1]
            ' Param 3 :   02  --->       Nominal Ocr.   ---> CnfgElcPrm.DRegParam[2]
            ' GROUP - 0 (Page[1] Address[18-23])
            CnfgElcPrm.DRegParam(0) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomVlt3.Value * 10))
            ' Frequency keeps one decimal place, so 50.0 becomes 500. The current on the next line
            ' is stored unscaled.
            CnfgElcPrm.DRegParam(1) = Convert.ToUInt16((NumUpDwn_Cnfg_GnNomFrq3.Value * 10))
            CnfgElcPrm.DRegParam(2) = Convert.ToUInt16((NumUpDwn_Cnfg_GnOvrCur3.Value))
            ' Genset Nominal RPM Set
            ' GROUP - 1 (Page[1] Address[36-37])
            ' Below Argument List
            ' Param 1 :   00  --->       Nominal Rpm  ---> CnfgEngPrm.DRegParam[0]
            CnfgEngPrm.DRegParam(0) = Convert.ToUInt16((NumUpDwn_Cnfg_Rpm3.Value))
            ' GROUP - 2 (Page[1] Address[46-47])
            ' Below Argument List
            ' Param 1 :   00  --->       OverLd.WarnWrnLmt ---> CnfgElcPrm.DRegParam[4]
            ' 22.08.2018
            CnfgElcPrm.DRegParam(4) = Convert.ToUInt16((NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value))
            ' GROUP - 0 (Page[1] Address[92-92])
            ' Below Argument List
            ' Param 1 :   00  --->      Unbalance/V. Ng Timer ---> CnfgEngPrm.SRegParam[92]
            ' 22.08.2018
            CnfgEngPrm.SRegParam(92) = Convert.ToUInt16((NumUpDwn_Cnfg_GnUnbVltTmr.Value))
            ' GROUP - 0 (Page[1] Address[102-102])
            ' Below Argument List
            ' Param 1 :   00  --->     Ovr.Current Timer---> CnfgElcPrm.DRegParam[10]
            ' 22.08.2018
            CnfgElcPrm.DRegParam(10) = Convert.ToUInt16((NumUpDwn_Cnfg_GnOverCurTmr.Value))
            ' GROUP - 4 (Page[1] Address[106-111])
            ' Below Argument List
            ' Param 1 :   00  --->      Unbalance. I. Timer ---> CnfgEngPrm.SRegParam[91]
            ' 22.08.2018
            CnfgEngPrm.SRegParam(91) = Convert.ToUInt16((NumUpDwn_Cnfg_GnUnbCurTmr.Value))


        Catch ex As Exception
            ' The exception is swallowed with no message, because this branch never runs. The copy
            ' stops at the failing line: registers written before it hold new values, later ones
            ' keep their old values, and the caller gets no sign of this.
            If (False) Then
                MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ' 18.06.2018
    Private Sub GetPageMainsConfig()
        Dim RdPrgParBitTmpVal As UInt16
        ' Mains Param Reading  (Starts from Page[0] Addr[206] 52th item in Page[0][SREGPARAM])
        ' GROUP - 17 (Page[0] Address[1024-1031]) 8 Bytes
        ' GROUP - 18 (Page[0] Address[1032-1037]) 6 Bytes
        ' GROUP - 20 (Page[0] Address[1096-1109]) 24 Bytes
        ' Below Argument List
        ' Param 1   :   00  --->    Volt. Seq. Enable ---> CnfgElcPrm.BitParam(0)
        ' Param 2   :   01  --->    Low Volt. Limit Set---> CnfgElcPrm.SRegParam(6)
        ' Param 3   :   02  --->    Hi  Volt. Limit Set---> CnfgElcPrm.SRegParam(7)
        ' Param 4   :   03  --->    Volt.Flt.Timer    ---> CnfgElcPrm.SRegParam(8)
        ' Param 5   :   04  --->    Frq.L.Lim.Sets    ---> CnfgElcPrm.SRegParam(9)
        ' Param 6   :   05  --->    Frq.H.Lim.Sets    ---> CnfgElcPrm.SRegParam(10)
        ' Param 7   :   06  --->    Frq.Flt.Timer     ---> CnfgElcPrm.SRegParam(11)
        ' Group - 20
        ' Below Argument List
        ' Param 1   :   00  --->    Vltg.Drp.Lvl.Lmt  ---> CnfgElcPrm.SRegParam(44)
        ' Param 5   :   01  --->    Contactor Type    ---> CnfgElcPrm.SRegParam(46)
        ' Param 6   :   02  --->    CB Trns.Tmr       ---> CnfgElcPrm.SRegParam(48)
        ' Param 7   :   03  --->    CBClsPlsTmr       ---> CnfgElcPrm.SRegParam(49)
        ' Param 8   :   04  --->    CBOpnPlsTmr       ---> CnfgElcPrm.SRegParam(50)
        ' Param 9   :   05  --->    CBOpnPlsTmr       ---> CnfgElcPrm.SRegParam(51)
        ' Param 10  :   06  --->    CBOpnPlsTmr       ---> CnfgElcPrm.SRegParam(52)
        Try

            ' Read-modify-write: only bit 0 changes here. Bits 1 to 3 of the same word are set in
            ' GetPageGensConfig. Both methods reread the word before changing it, so either order
            ' keeps the other method's bits.
            RdPrgParBitTmpVal = CnfgElcPrm.BitParam(0)
            ' Mains Phase Order Check( S_Checked / H_UnChecked )
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                RdPrgParBitTmpVal = RdPrgParBitTmpVal Or BSET(0)
            Else
                RdPrgParBitTmpVal = RdPrgParBitTmpVal And BCLR(0)
            End If
            CnfgElcPrm.BitParam(0) = RdPrgParBitTmpVal

            ' Same scale and 1000 offset as the genset limits: -10.0 is stored as 900. A setting
            ' below -100.0 throws.
            CnfgElcPrm.SRegParam(6) = Convert.ToUInt16((NumUpDwn_Cnfg_MnLVltLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(7) = Convert.ToUInt16((NumUpDwn_Cnfg_MnHVltLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(8) = Convert.ToUInt16((NumUpDwn_Cnfg_MnVltFl.Value))
            ' Frequency limits use the same offset, so 5.0 is stored as 1050.
            CnfgElcPrm.SRegParam(9) = Convert.ToUInt16((NumUpDwn_Cnfg_FrqLLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(10) = Convert.ToUInt16((NumUpDwn_Cnfg_FrqHLim.Value * 10) + 1000)
            CnfgElcPrm.SRegParam(11) = Convert.ToUInt16((NumUpDwn_Cnfg_FrqFlTmr.Value))
            ' Voltage drop has the factor of 10 but no offset, so a negative value throws instead
            ' of being stored.
            CnfgElcPrm.SRegParam(44) = Convert.ToUInt16((NumUpDwn_Cnfg_MnVltDrp.Value * 10))
            CnfgElcPrm.SRegParam(46) = CUShort(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex)
            CnfgElcPrm.SRegParam(48) = Convert.ToUInt16((NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10))
            CnfgElcPrm.SRegParam(49) = Convert.ToUInt16((NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10))
            CnfgElcPrm.SRegParam(50) = Convert.ToUInt16((NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10))
            CnfgElcPrm.SRegParam(51) = Convert.ToUInt16((NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10))
            ' Doubled like the genset failure limit, so 2.5 becomes 5.
            CnfgElcPrm.SRegParam(52) = Convert.ToUInt16((NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2))

        Catch ex As Exception
            ' Swallowed as in GetPageGensConfig, so a failure leaves some mains registers new and
            ' the rest old.
            If (False) Then
                MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ' 06.2018
    ' Sub Routine to 
    ' 5. Set CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex 
    ' [   Index 0 Pole 1 ] [ Index 1 Pole 2 ] [ Index 0 Pole 4 ] [ Index 0 Pole 6 ]
    ' [ Index 0 Pole 8 ] [ Index 0 Pole 10 ] [ Index 0 Pole 12 ] [ Index 0 Pole 14 ]
    ' [ Index 0 Pole 16 ] [ Index 0 Pole 18 ] [ Index 0 Pole 20 ] 
    '
    ' GROUP - 5 (Page[0] Address[144-151]) 8 Bytes
    ' GROUP - 6 (Page[0] Address[156-175]) 20 Bytes
    ' GROUP - 7 (Page[0] Address[176-197]) 22 Bytes
    ' GROUP - 13 (Page[0] Address[366-369]) 4 Bytes
    ' GROUP - 18 A(Page[0] Address[1055-1059]) 5 Bytes ANGLE = 90    ' Bus
    ' GROUP - 18 B(Page[0] Address[1060-1069]) 10 Bytes 
    ' GROUP - 19 (Page[0] Address[1072-1079]) 8 Bytes
    ' GROUP - 20 (Page[0] Address[1086-1103]) 18 Bytes
    ' GROUP - 21 (Page[0] Address[1110-1127]) 18 Bytes
    ' GROUP - 26  A (Page[0] Address[1208-1223])  16 Bytes
    '      Unused Regs 1208 to 1220, So Total of 13 Bytes are Unused, Below are default Params,
    '      [SRegParam[92], Plant Configuration(Page1,Address120) ( 00H -->Thru,01H---->Transit )
    '      [SRegParam[93], .. Unused(Page1,Address121)
    '      [SRegParam[94], .. Unused(Page1,Address122)
    '      [SRegParam[95], .. Unused(Page1,Address123)
    '
    ' 23.08.2018
    '   GROUP - 27  (Page[0] Address[1224-1279]) 56 Bytes ( SRegParam[96] to SRegParam[123] )
    '   So that Control Group Selection I_Group 14 Selects the Controlled Groups ( Page 0 ) Param's
    '   I_Group 28 to I_Group 30
    ' GROUP - 8 (Page[1] Address[12-47]) 36 Bytes
    ' GROUP - 9 (Page[1] Address[56-85]) 30 Bytes
    ' GROUP - 13 (Page[1] Address[120-120]) 2 Bytes
    Private Sub GetPageEngineConfig()
        ' Engine Param Reading (1st item in Page[0][SREGPARAM])
        ' GROUP - 5 (Page[0] Address[144-151]) 8 Bytes
        ' GROUP - 6 (Page[0] Address[156-175]) 20 Bytes
        ' GROUP - 7 (Page[0] Address[176-197]) 22 Bytes
        Dim PrgTempRdVal, EngTempRdVal As UInt16
        Try

            ' Read at the start and written back at the end of the Try. Nothing in between touches
            ' CnfgPrgPrm.BitParam(3), so only bit 12 changes. If an earlier line throws, the write
            ' at the end is skipped and the word keeps its old value.
            PrgTempRdVal = CnfgPrgPrm.BitParam(3)

            ' This is word 0 of CnfgPrgPrm. Before the engine flags are set, the same variable is
            ' reloaded from CnfgEngPrm, so bit 10 here is a different flag from bit 10 there.
            EngTempRdVal = CnfgPrgPrm.BitParam(0)
            If (ChckBx_RpmSns_FFreq.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(10)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(10)
            End If
            CnfgPrgPrm.BitParam(0) = EngTempRdVal
            ' SelectedIndex is -1 when no pole count is chosen, and 0 is stored for that case.
            If (CmbBx_PolNum_Rpm.SelectedIndex < 0) Then
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                ' Every real choice is stored as its position plus one, leaving 0 for no
                ' selection. Index 0 is stored as 1 and index 3 as 4.
                CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            End If

            CnfgPrgPrm.SRegParam(23) = Convert.ToUInt16(NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value)
            CnfgPrgPrm.SRegParam(25) = Convert.ToUInt16(NumUpDwn_Cnfg_LLim_Pmp.Value)
            CnfgPrgPrm.SRegParam(26) = Convert.ToUInt16(NumUpDwn_Cnfg_HLim_Pmp.Value)

            ' Battery limits keep one decimal place without an offset, so 11.5 becomes 115.
            CnfgElcPrm.SRegParam(22) = Convert.ToUInt16((NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10))
            CnfgElcPrm.SRegParam(23) = Convert.ToUInt16((NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10))
            CnfgElcPrm.SRegParam(24) = Convert.ToUInt16((NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10))
            CnfgElcPrm.SRegParam(25) = Convert.ToUInt16((NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10))
            CnfgElcPrm.SRegParam(26) = Convert.ToUInt16((NumUpDwn_Cnfg_VFlTmr_Bat.Value))

            CnfgEngPrm.SRegParam(0) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm1.Value)
            CnfgEngPrm.SRegParam(1) = Convert.ToUInt16(NumUpDwn_Cnfg_Rpm2.Value)
            ' RPM limits use the 1000 offset, so -5.0 becomes 950 and 5.0 becomes 1050.
            CnfgEngPrm.SRegParam(2) = Convert.ToUInt16((NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(3) = Convert.ToUInt16((NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(4) = Convert.ToUInt16((NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(5) = Convert.ToUInt16((NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(6) = Convert.ToUInt16((NumUpDwn_Cnfg_FlTmr_Rpm.Value))
            ' Overshoot keeps one decimal place but has no offset.
            CnfgEngPrm.SRegParam(7) = Convert.ToUInt16((NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10))

            ' The alarm level is the list position, with no guard for -1.
            CnfgEngPrm.SRegParam(8) = CUShort(CmbBx_LosSgnl_AlrmLvl.SelectedIndex)

            CnfgEngPrm.SRegParam(9) = Convert.ToUInt16((NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value))
            ' Charge voltage limits keep one decimal place, so 8.5 becomes 85.
            CnfgEngPrm.SRegParam(10) = Convert.ToUInt16((NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10))
            CnfgEngPrm.SRegParam(11) = Convert.ToUInt16((NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10))
            CnfgEngPrm.SRegParam(12) = Convert.ToUInt16((NumUpDwn_Cnfg_VFlDly_Chrg.Value))
            ' Group - 6
            CnfgEngPrm.SRegParam(13) = Convert.ToUInt16((NumUpDwn_Cnfg_HtTemp.Value))  ' added temp availa
            CnfgEngPrm.SRegParam(14) = Convert.ToUInt16((NumUpDwn_Cnfg_FlWait_Tmr.Value))
            CnfgEngPrm.SRegParam(15) = Convert.ToUInt16((NumUpDwn_Cnfg_Prht_Tmr.Value))
            CnfgEngPrm.SRegParam(16) = Convert.ToUInt16((NumUpDwn_Cnfg_Tmr_Crnk.Value))
            CnfgEngPrm.SRegParam(17) = Convert.ToUInt16((NumUpDwn_Cnfg_RestTmr_Crnk.Value))
            CnfgEngPrm.SRegParam(18) = Convert.ToUInt16((NumUpDwn_Cnfg_EngHt_Tmr.Value))
            ' Only the timer option gives 0. Whenever this radio button is unchecked the register
            ' is 1, including when no button in the group is checked.
            If RdBtn_Cnfg_HtMth_Tmr.Checked = True Then
                CnfgEngPrm.SRegParam(19) = Convert.ToUInt16(0)
            Else
                CnfgEngPrm.SRegParam(19) = Convert.ToUInt16(1)
            End If
            CnfgEngPrm.SRegParam(20) = Convert.ToUInt16((NumUpDwn_Cnfg_ColDwn_Tmr.Value))
            CnfgEngPrm.SRegParam(21) = Convert.ToUInt16((NumUpDwn_Cnfg_StpSlnd_Tmr.Value))

            ' Group - 7
            CnfgEngPrm.SRegParam(22) = Convert.ToUInt16((NumUpDwn_Cnfg_StrtNum.Value))
            CnfgEngPrm.SRegParam(23) = Convert.ToUInt16((NumUpDwn_Cnfg_Chk_Tmr.Value))
            CnfgEngPrm.SRegParam(24) = Convert.ToUInt16((NumUpDwn_Cnfg_IdlSpd_Tmr.Value))
            CnfgEngPrm.SRegParam(84) = Convert.ToUInt16((NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value))
            CnfgEngPrm.SRegParam(85) = Convert.ToUInt16((NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value))
            CnfgEngPrm.SRegParam(86) = Convert.ToUInt16((NumUpDwn_Cnfg_MsgDly_J1939.Value))
            CnfgEngPrm.SRegParam(87) = Convert.ToUInt16((NumUpDwn_Cnfg_SpeedAbs_J1939.Value))
            ' The track bar gives an integer position, which is stored without scaling.
            CnfgEngPrm.SRegParam(88) = CUShort(TrckBr_Cnfg_Crnk_OilPumpStpPres.Value)
            CnfgEngPrm.SRegParam(89) = Convert.ToUInt16((NumUpDwn_Cnfg_SPNMask_J1939.Value))
            CnfgEngPrm.SRegParam(90) = Convert.ToUInt16((NumUpDwn_Cnfg_FMIMask_J1939.Value))

            ' Group - 8
            CnfgEngPrm.SRegParam(25) = Convert.ToUInt16((NumUpDwn_Cnfg_IdlHldOf_Tmr.Value))
            CnfgEngPrm.SRegParam(26) = Convert.ToUInt16((NumUpDwn_Cnfg__GsSlnd_Tmr.Value))
            CnfgEngPrm.SRegParam(27) = Convert.ToUInt16((NumUpDwn_Cnfg_Vlt_CrnkCt.Value))
            CnfgEngPrm.SRegParam(28) = Convert.ToUInt16((NumUpDwn_Cnfg_Frq_CrnkCt.Value))
            CnfgEngPrm.SRegParam(29) = Convert.ToUInt16((NumUpDwn_Cnfg_Rpm_CrnkCt.Value))
            ' One decimal place is kept, so 9.5 becomes 95.
            CnfgEngPrm.SRegParam(30) = Convert.ToUInt16((NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10))
            CnfgEngPrm.SRegParam(31) = Convert.ToUInt16((NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value))
            CnfgEngPrm.SRegParam(32) = Convert.ToUInt16((NumUpDwn_Cnfg_Vlm_Tnk.Value))
            ' Hourly consumption keeps one decimal place, so 2.5 becomes 25.
            CnfgEngPrm.SRegParam(33) = Convert.ToUInt16((NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10))

            ' Group - 11
            CnfgEngPrm.SRegParam(36) = Convert.ToUInt16((NumUpDwn_Cnfg_TOn_Colr.Value))
            CnfgEngPrm.SRegParam(37) = Convert.ToUInt16((NumUpDwn_Cnfg_TOf_Colr.Value))

            ' Group - 12
            CnfgEngPrm.SRegParam(40) = Convert.ToUInt16((NumUpDwn_Cnfg_TOn_Htr.Value))
            CnfgEngPrm.SRegParam(41) = Convert.ToUInt16((NumUpDwn_Cnfg_TOf_Htr.Value))

            ' Group - 13
            CnfgEngPrm.SRegParam(44) = Convert.ToUInt16((NumUpDwn_Cnfg_OvrRnTmr_Fan.Value))

            ' Group - 14
            CnfgEngPrm.SRegParam(46) = Convert.ToUInt16((NumUpDwn_Cnfg_FnTOn_Cnpy.Value))
            CnfgEngPrm.SRegParam(47) = Convert.ToUInt16((NumUpDwn_Cnfg_FnTOf_Cnpy.Value))

            ' Group - 15
            CnfgEngPrm.SRegParam(50) = Convert.ToUInt16((NumUpDwn_Cnfg_FnTOn_Amb.Value))
            CnfgEngPrm.SRegParam(51) = Convert.ToUInt16((NumUpDwn_Cnfg_FnTOf_Amb.Value))


            ' Service Reminder 20.8.2018
            ' Service Count Proper Index on Service Sensor
            CnfgEngPrm.SRegParam(54) = Convert.ToUInt16((NumUpDwn_Cnfg_HrTSrvc1.Value))
            CnfgEngPrm.SRegParam(55) = Convert.ToUInt16((NumUpDwn_Cnfg_MtTSrvc1.Value))
            ' Each service block takes three consecutive registers. The last one holds the alarm
            ' level's list position.
            CnfgEngPrm.SRegParam(56) = CUShort(CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex)

            CnfgEngPrm.SRegParam(57) = Convert.ToUInt16((NumUpDwn_Cnfg_HrTSrvc2.Value))
            CnfgEngPrm.SRegParam(58) = Convert.ToUInt16((NumUpDwn_Cnfg_MtTSrvc2.Value))
            CnfgEngPrm.SRegParam(59) = CUShort(CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex)

            CnfgEngPrm.SRegParam(60) = Convert.ToUInt16((NumUpDwn_Cnfg_HrTSrvc3.Value))
            CnfgEngPrm.SRegParam(61) = Convert.ToUInt16((NumUpDwn_Cnfg_MtTSrvc3.Value))
            CnfgEngPrm.SRegParam(62) = CUShort(CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex)

            ' 07-09-2018
            ' J1939 CAN Configuration
            CnfgEngPrm.SRegParam(63) = CUShort(CmbBx_EngBrnd_J1939.SelectedIndex)
            ' Brand and ECU type are list positions, so reordering either list changes the meaning
            ' of the stored value.
            CnfgEngPrm.SRegParam(64) = CUShort(CmbBx_EcuTyp_J1939.SelectedIndex)
            ' Speed adjustment uses the 1000 offset, so -3.5 is stored as 965.
            CnfgEngPrm.SRegParam(65) = Convert.ToUInt16((NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10) + 1000)
            CnfgEngPrm.SRegParam(66) = Convert.ToUInt16((NumUpDwn_Cnfg_HAirWrn_J1939.Value))
            CnfgEngPrm.SRegParam(67) = Convert.ToUInt16((NumUpDwn_Cnfg_HAirShd_J1939.Value))
            ' Coolant limits keep one decimal place with no offset.
            CnfgEngPrm.SRegParam(68) = Convert.ToUInt16((NumUpDwn_Cnfg_LColWrn_J1939.Value * 10))
            CnfgEngPrm.SRegParam(69) = Convert.ToUInt16((NumUpDwn_Cnfg_LColShd_J1939.Value * 10))

            ' 09.10.2018
            ' Chrg
            CnfgEngPrm.SRegParam(70) = Convert.ToUInt16((NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10))
            ' Doubled to half steps, so 1.5 becomes 3.
            CnfgEngPrm.SRegParam(71) = Convert.ToUInt16((NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2))

            ' 09.10.2018
            ' F/Out
            CnfgEngPrm.SRegParam(72) = Convert.ToUInt16((NumUpDwn_Cnfg_FillOutTmr.Value))

            ' Load Substraction Cut Timer
            CnfgEngPrm.SRegParam(73) = Convert.ToUInt16((NumUpDwn_MultiLoadSubstract.Value))
            ' These are the same registers and controls as in GetPageGensConfig, so the values
            ' written match.
            CnfgEngPrm.SRegParam(74) = Convert.ToUInt16((NumUpDwn_MultiLoadAdd.Value))
            CnfgEngPrm.SRegParam(80) = Convert.ToUInt16((NumUpDwn_MultiLoadSubstractionStart.Value))
            CnfgEngPrm.SRegParam(81) = Convert.ToUInt16((NumUpDwn_MultiLoadSubstractionWait.Value))
            CnfgEngPrm.SRegParam(82) = Convert.ToUInt16((NumUpDwn_MultiLoadAddStart.Value))
            CnfgEngPrm.SRegParam(83) = Convert.ToUInt16((NumUpDwn_MultiLoadAddWait.Value))

            ' The variable is reloaded from CnfgEngPrm. The value it held belongs to word 0 of
            ' CnfgPrgPrm and must not be carried over. Bits 0 to 5 and 7 to 11 are set below; bit
            ' 6 and bits 12 to 15 keep their stored values.
            EngTempRdVal = CnfgEngPrm.BitParam(0)

            ' Losssignal By Freq. Enable/Disable Configuration
            ' 21.12.2017
            If (ChckBx_LosSgnl_Chck.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(5)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(5)
            End If
            ' Charger Voltage By Pickup/D+ Terminal Configuration
            ' 16.10.2018
            If (ChckBx_Cnfg_ChrgVlt_Inp.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(1)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(1)
            End If
            ' Cranking Count Without Oil Pressure Configuration
            ' 30.04.2019
            If (ChckBx_CrnkCtWOilPrs.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(0)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(0)
            End If
            ' Added on 09-09-2018
            ' CAN ENABLE ON CONFIGURATION MODE
            If (ChckBx_CanEnb_J1939.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(2)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(2)
            End If

            ' Added on 12-09-2018
            ' CAN DISABLE ECM SPEED ON CONFIGURATION MODE
            If (ChckBx_CanDisECMSpeed.Checked = True) Then
                ' Bit 10 of this word is separate from bit 10 of CnfgPrgPrm.BitParam(0) set by
                ' ChckBx_RpmSns_FFreq.
                EngTempRdVal = EngTempRdVal Or BSET(10)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(10)
            End If


            ' Added on 07-11-2018
            ' CHECK SPN TYPE ALARM TOGGLE 1 Bits hex == BSET(11),   "RS/RG" UnBlock  Change  Bit Psn. - BSET(12)
            ' 07-11-2018
            If (ChckBx_SpeedTggl_J1939.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(11)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(11)
            End If

            ' 2 Bits hex == BSET(3), 01 Warning
            '				 10 Shutdown,  "RS/RG" UnBlock
            ' 1 Bits hex == BSET(3), 01 Warning
            '				 10 Shutdown,  "RS/RG" UnBlock
            ' 07-09-2018
            'HAIR Ma-b port  12 shut down 01  warning
            If (CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1) Then
                ' Only index 1 sets the bit. Index 0, any later entry and -1 all clear it, unlike
                ' the CB alarm levels, where any index above 0 sets the bit.
                EngTempRdVal = EngTempRdVal Or BSET(3)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(3)
            End If

            'LCOL Ma-b port  12 shut down 01  warning
            If (CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1) Then
                ' Same rule: only index 1 sets bit 4.
                EngTempRdVal = EngTempRdVal Or BSET(4)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(4)
            End If

            'SERVICE-1 AUTO  RESET

            If (ChckBx_Cnfg_Srvc1_Rst.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(7)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(7)
            End If

            'SERVICE-2 AUTO  RESET
            If (ChckBx_Cnfg_Srvc2_Rst.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(8)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(8)
            End If

            'SERVICE-3 AUTO  RESET
            If (ChckBx_Cnfg_Srvc3_Rst.Checked = True) Then
                EngTempRdVal = EngTempRdVal Or BSET(9)
            Else
                EngTempRdVal = EngTempRdVal And BCLR(9)
            End If
            ' The word is written once, after all eleven bits are decided. A throw before this
            ' line leaves it as it was.
            CnfgEngPrm.BitParam(0) = EngTempRdVal


            'MAINTAINENCE DONE  RESET
            If (ChckBx_Eng_Srv_Opt_MntDone.Checked = True) Then
                PrgTempRdVal = PrgTempRdVal Or BSET(12)
            Else
                PrgTempRdVal = PrgTempRdVal And BCLR(12)
            End If
            ' Written last, so if any conversion above throws, the maintenance flag is not stored.
            CnfgPrgPrm.BitParam(3) = PrgTempRdVal


        Catch ex As Exception
            ' Swallowed as in the other two methods, so an early failure leaves the remaining
            ' engine registers and both bit words unchanged.
            If (False) Then
                MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region


End Class
End Namespace
