Option Strict Off
Option Explicit On

Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Global Variable"
    'Global Definitions
#Region "Original code"
    ' For Module Interface Functions.
#End Region


#End Region

    Friend WithEvents NumUpDwn_Cnfg_Rpm2 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Copies the engine settings page into CnfgPrgPrm, CnfgElcPrm and CnfgEngPrm. NumericUpDown
    ''' values are Decimal and are narrowed implicitly under Option Strict Off. Voltages, the oil
    ''' pump stop pressure, the hourly consumption and the low coolant limits are scaled by 10, so
    ''' 12.5 becomes 125. Overspeed uses ×10 without the offset. Battery charge time is doubled, so
    ''' 3 becomes 6. Before calling, BSET and BCLR must be allocated, and the engine register array
    ''' must reach index 90.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        ' ############################################################################
        ' Description:
        ' The purpose of the function is to
        ' + Set the cnfiguaration variable for the Node per the GUI.
        ' Parameters:
        '    None
        ' Returns:
        ' ############################################################################
        Const SubNam As String = "GetPageEngineConfig()"
        ' Program word 3 stays in this variable for the whole method and is written back only at
        ' the end.
        Dim LclPrgSeq As UShort
        Dim LclBoolParam As Boolean
        ' This holds program word 0 first, then engine word 0.
        Dim LclBitParam As UShort
        Try
            ' Program configuration variables
            LclPrgSeq = CnfgPrgPrm.BitParam(3)
            ' Program word 0 is read, changed and written back, so only the bit handled below is
            ' affected.
            LclBitParam = CnfgPrgPrm.BitParam(0)

            ' Bit 10 of program word 0 follows this checkbox. The other bits of that word keep the
            ' values read just above.
            LclBoolParam = ChckBx_RpmSns_FFreq.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(10)
            Else
                LclBitParam = LclBitParam And BCLR(10)
            End If
            ' Program word 0 is stored here before LclBitParam is reused for engine word 0.
            CnfgPrgPrm.BitParam(0) = LclBitParam

            ' With no selection, SelectedIndex is -1 and the register gets 0. Otherwise the first
            ' entry is stored as 1, the third as 3, and so on.
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then
                CnfgPrgPrm.SRegParam(22) = 0US
            Else
                CnfgPrgPrm.SRegParam(22) = CUShort(CmbBx_PolNum_Rpm.SelectedIndex + 1)
            End If

            ' Oil Pressure and Temperature sensor parameter
            CnfgPrgPrm.SRegParam(23) = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
            ' The pump low and high limits go to registers 25 and 26 as entered.
            CnfgPrgPrm.SRegParam(25) = NumUpDwn_Cnfg_LLim_Pmp.Value
            CnfgPrgPrm.SRegParam(26) = NumUpDwn_Cnfg_HLim_Pmp.Value

            ' Electric Battery 
            ' BtrWrnLowVltgLvlIx
            CnfgElcPrm.SRegParam(22) = NumUpDwn_Cnfg_WrnLVLim_Bat.Value * 10
            ' BtrFltLowVltgLvlIx
            CnfgElcPrm.SRegParam(23) = NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value * 10
            ' BtrWrnHghVltgLvlIx
            CnfgElcPrm.SRegParam(24) = NumUpDwn_Cnfg_WrnHVLim_Bat.Value * 10
            ' BtrFltHghVltgLvlIx
            CnfgElcPrm.SRegParam(25) = NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value * 10
            ' Time Delay to Activate Low Battery Voltage Shut Down
            CnfgElcPrm.SRegParam(26) = NumUpDwn_Cnfg_VFlTmr_Bat.Value

            ' ENGINE Configuration Page: Speed Setting Paramters
            ' EngnNomSpdInpIx 
            CnfgEngPrm.SRegParam(0) = NumUpDwn_Cnfg_Rpm1.Value
            ' Rpm1 and Rpm2 are stored as entered. Only the warning and shutdown speed limits get
            ' ×10 + 1000, so a limit of 105.0 becomes 2050.
            CnfgEngPrm.SRegParam(1) = NumUpDwn_Cnfg_Rpm2.Value
            '  Note1: The 1000 offset added to WrnLowSpdLvlIx, FltLowSpdLvlIx, WrnHghSpdLvlIx, FltHghSpdLvlIx are manufacturing setup parameters. The offset will allow the CAN COMM
            '         module to auto detect the Nimbus product.
            ' WrnLowSpdLvlIx, 
            CnfgEngPrm.SRegParam(2) = NumUpDwn_Cnfg_WrnLLim_Rpm.Value * 10 + 1000
            ' FltLowSpdLvlIx, 
            CnfgEngPrm.SRegParam(3) = NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value * 10 + 1000
            ' WrnHghSpdLvlIx, 
            CnfgEngPrm.SRegParam(4) = NumUpDwn_Cnfg_WrnHLim_Rpm.Value * 10 + 1000
            ' FltHghSpdLvlIx, 
            CnfgEngPrm.SRegParam(5) = NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value * 10 + 1000
            ' OverspeedTmrTAlrmIx 
            CnfgEngPrm.SRegParam(6) = NumUpDwn_Cnfg_FlTmr_Rpm.Value
            ' OverspeedSpdLimIx
            CnfgEngPrm.SRegParam(7) = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value * 10

            '  Loss Of Signal From MPU Input parameters
            '  LosOfSngPuRatIx
            CnfgEngPrm.SRegParam(8) = CmbBx_LosSgnl_AlrmLvl.SelectedIndex
            ' LosOfSngWaitTmIx
            CnfgEngPrm.SRegParam(9) = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value

            '  Charge Alternator Input Parameters
            ' EngnHighChargeVltgLimIx 
            CnfgEngPrm.SRegParam(10) = NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10
            ' EngnOvrChargeVltgLimIx 
            CnfgEngPrm.SRegParam(11) = NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10
            '  ChargeVoltFaultWaitTmIx
            CnfgEngPrm.SRegParam(12) = NumUpDwn_Cnfg_VFlDly_Chrg.Value

            ' Timer and Temperature Configuration Parameters
            ' TempNtStrtMrgnIx 
            CnfgEngPrm.SRegParam(13) = NumUpDwn_Cnfg_HtTemp.Value
            ' TmeNtStrtMrgnIx
            CnfgEngPrm.SRegParam(14) = NumUpDwn_Cnfg_FlWait_Tmr.Value
            ' EngnPrhtDlyTmIx 
            CnfgEngPrm.SRegParam(15) = NumUpDwn_Cnfg_Prht_Tmr.Value
            ' EngnCrnkTmeTmIx 
            CnfgEngPrm.SRegParam(16) = NumUpDwn_Cnfg_Tmr_Crnk.Value
            ' EngnCrnkRstTmIx 
            CnfgEngPrm.SRegParam(17) = NumUpDwn_Cnfg_RestTmr_Crnk.Value
            ' BtwnStrtDlyTmIx 
            CnfgEngPrm.SRegParam(18) = NumUpDwn_Cnfg_EngHt_Tmr.Value
            ' HarmChnGcbMdlIx
            If RdBtn_Cnfg_HtMth_Tmr.Checked Then
                ' Only the timer radio button is tested. Any other choice in its group stores 1.
                CnfgEngPrm.SRegParam(19) = 0
            Else
                CnfgEngPrm.SRegParam(19) = 1
            End If
            ' SyncTmeSlndTIx
            CnfgEngPrm.SRegParam(20) = NumUpDwn_Cnfg_ColDwn_Tmr.Value
            ' SyncTmeSlndSIx
            CnfgEngPrm.SRegParam(21) = NumUpDwn_Cnfg_StpSlnd_Tmr.Value
            ' StrtAtmptsIx
            CnfgEngPrm.SRegParam(22) = NumUpDwn_Cnfg_StrtNum.Value
            ' PostCrnkCnfgDlyIx 
            CnfgEngPrm.SRegParam(23) = NumUpDwn_Cnfg_Chk_Tmr.Value
            ' PostCrnkStrtDlyIx 
            CnfgEngPrm.SRegParam(24) = NumUpDwn_Cnfg_IdlSpd_Tmr.Value
            ' IdlSpdStopDly_u16 
            CnfgEngPrm.SRegParam(84) = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            'Overall Diesel startrequest timeout
            CnfgEngPrm.SRegParam(85) = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
            'Diesel msgdelay timer
            CnfgEngPrm.SRegParam(86) = NumUpDwn_Cnfg_MsgDly_J1939.Value
            'Set meram absolut speed
            CnfgEngPrm.SRegParam(87) = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
            'EngnCrnkOilPumpStpPres
            CnfgEngPrm.SRegParam(88) = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
            'J1939 sensormessage masking values
            CnfgEngPrm.SRegParam(89) = NumUpDwn_Cnfg_SPNMask_J1939.Value
            ' The SPN and FMI masks are stored as entered, with no scaling.
            CnfgEngPrm.SRegParam(90) = NumUpDwn_Cnfg_FMIMask_J1939.Value
            ' IdlHldOffDlyIx FP_C64_Diesel actual is IdleHold_Off delay
            CnfgEngPrm.SRegParam(25) = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
            ' NrmRunOpnGsSlndTmrIx 
            CnfgEngPrm.SRegParam(26) = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
            ' StrtAtmpt2VltgIx 
            CnfgEngPrm.SRegParam(27) = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
            ' StrtAtmpt2FrqIx 
            CnfgEngPrm.SRegParam(28) = NumUpDwn_Cnfg_Frq_CrnkCt.Value
            ' StrtAtmpt2RpmIx 
            CnfgEngPrm.SRegParam(29) = NumUpDwn_Cnfg_Rpm_CrnkCt.Value
            ' StrtAtmpt2ChrgVltIx 
            CnfgEngPrm.SRegParam(30) = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10
            ' StrtAtmpt2OilPrsTmIx 
            CnfgEngPrm.SRegParam(31) = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value
            ' StrtAtmpt2VFlSpdlIx 
            CnfgEngPrm.SRegParam(32) = NumUpDwn_Cnfg_Vlm_Tnk.Value
            ' StrtAtmpt2FlSpdlIx 
            CnfgEngPrm.SRegParam(33) = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
            ' CoolerOnHlsTIx  
            CnfgEngPrm.SRegParam(36) = NumUpDwn_Cnfg_TOn_Colr.Value
            ' CoolerOffHlsTIx 
            CnfgEngPrm.SRegParam(37) = NumUpDwn_Cnfg_TOf_Colr.Value
            ' HeaterOnModTIx  
            CnfgEngPrm.SRegParam(40) = NumUpDwn_Cnfg_TOn_Htr.Value
            ' HeaterOffModTIx 
            CnfgEngPrm.SRegParam(41) = NumUpDwn_Cnfg_TOf_Htr.Value
            ' FnCnTmrOnTIx    
            CnfgEngPrm.SRegParam(44) = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value
            ' FnCPrsLvlSnsTOnIx    
            CnfgEngPrm.SRegParam(46) = NumUpDwn_Cnfg_FnTOn_Cnpy.Value
            ' FnCPrsLvlSnsTOffIx    
            CnfgEngPrm.SRegParam(47) = NumUpDwn_Cnfg_FnTOf_Cnpy.Value
            ' FnRmtAmbTmpTOnIx 
            CnfgEngPrm.SRegParam(50) = NumUpDwn_Cnfg_FnTOn_Amb.Value
            ' FnRmtAmbTmpTOffIx 
            CnfgEngPrm.SRegParam(51) = NumUpDwn_Cnfg_FnTOf_Amb.Value
            ' SrvcInrvlTmrTSrv1Ix
            CnfgEngPrm.SRegParam(54) = NumUpDwn_Cnfg_HrTSrvc1.Value
            ' SrvcInrvlDayTSrv1Ix
            CnfgEngPrm.SRegParam(55) = NumUpDwn_Cnfg_MtTSrvc1.Value
            ' SrvcTmrAlrmOptnByte1Ix
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex
            ' SrvcInrvlTmrTSrv2Ix
            CnfgEngPrm.SRegParam(57) = NumUpDwn_Cnfg_HrTSrvc2.Value
            ' SrvcInrvlDayTSrv2Ix
            CnfgEngPrm.SRegParam(58) = NumUpDwn_Cnfg_MtTSrvc2.Value
            ' SrvcTmrAlrmOptnByte2Ix
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex
            ' SrvcInrvlTmrTSrv3Ix
            CnfgEngPrm.SRegParam(60) = NumUpDwn_Cnfg_HrTSrvc3.Value
            ' SrvcInrvlDayTSrv3Ix
            CnfgEngPrm.SRegParam(61) = NumUpDwn_Cnfg_MtTSrvc3.Value
            ' SrvcTmrAlrmOptnByte3Ix
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex
            ' Engine brand and ECU type are stored as raw list positions, so reordering the list
            ' items changes the stored codes. With nothing selected, -1 is assigned here, unlike
            ' the pole count, which stores 0.
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex
            ' The speed adjustment uses the same ×10 + 1000 encoding as the four speed limits. For
            ' example, 5.0 is stored as 1050, and reading it back takes (register − 1000) / 10.
            CnfgEngPrm.SRegParam(65) = NumUpDwn_Cnfg_SpdAdj_J1939.Value * 10 + 1000

            'Air intake high temp warning settings
            CnfgEngPrm.SRegParam(66) = NumUpDwn_Cnfg_HAirWrn_J1939.Value
            'Air intake high temp shutdown settings
            CnfgEngPrm.SRegParam(67) = NumUpDwn_Cnfg_HAirShd_J1939.Value
            'Coolant temp low warning settings
            CnfgEngPrm.SRegParam(68) = NumUpDwn_Cnfg_LColWrn_J1939.Value * 10
            'Coolant temp low shutdown settings
            CnfgEngPrm.SRegParam(69) = NumUpDwn_Cnfg_LColShd_J1939.Value * 10
            'Engine Battery charge voltage - External battery
            CnfgEngPrm.SRegParam(70) = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
            'Engine batterycharge time - External batteries
            CnfgEngPrm.SRegParam(71) = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
            'Engine filling timer - Fil main tank/ Fill engine
            CnfgEngPrm.SRegParam(72) = NumUpDwn_Cnfg_FillOutTmr.Value
            '  Multi load detection input parameters
            'MultiLoadSubstract_u16
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            'MultiLoadAdd_u16
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
            'MultiLoadSubstraction start power
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
            'MultiLoadSubstractionWaitPower
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
            'MultiLoadAddStartPower
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
            'MultiLoadAddWaitPower
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value
            ' ENGINE Configuration Page: Bit Flags
            LclBitParam = CnfgEngPrm.BitParam(0)
            ' This engine word uses bits 0–5 and 7–11. Bit 6 and bits 12 and up are read here and
            ' written back unchanged.
            LclBoolParam = ChckBx_LosSgnl_Chck.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(5)
            Else
                LclBitParam = LclBitParam And BCLR(5)
            End If
            LclBoolParam = ChckBx_Cnfg_ChrgVlt_Inp.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(1)
            Else
                LclBitParam = LclBitParam And BCLR(1)
            End If
            ' Bit 0 controls crank cut by oil pressure. The oil pressure delay register is written
            ' whatever this box shows.
            LclBoolParam = ChckBx_CrnkCtWOilPrs.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(0)
            Else
                LclBitParam = LclBitParam And BCLR(0)
            End If
            ' The J1939 CAN enable checkbox uses bit 2. Its alarm level comboboxes below use bits
            ' 3 and 4.
            LclBoolParam = ChckBx_CanEnb_J1939.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(2)
            Else
                LclBitParam = LclBitParam And BCLR(2)
            End If
            ' This is bit 10 of the engine word. It is a different word from the program word
            ' whose bit 10 holds the frequency speed-sensing option.
            LclBoolParam = ChckBx_CanDisECMSpeed.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(10)
            Else
                LclBitParam = LclBitParam And BCLR(10)
            End If
            LclBoolParam = ChckBx_SpeedTggl_J1939.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(11)
            Else
                LclBitParam = LclBitParam And BCLR(11)
            End If
            '/////////////////////////////////////////////////////////////////////
            ''Airintake temp high
            LclBoolParam = CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1
            ' The bit is set only when index 1 is selected. Every other index, including -1 for no
            ' selection, clears it.
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(3)
            Else
                LclBitParam = LclBitParam And BCLR(3)
            End If
            '' Coolanttemp Low
            LclBoolParam = CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(4)
            Else
                LclBitParam = LclBitParam And BCLR(4)
            End If
            'Service 1 reset
            LclBoolParam = ChckBx_Cnfg_Srvc1_Rst.Checked
            ' Service resets 1, 2 and 3 use engine bits 7, 8 and 9 in that order.
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(7)
            Else
                LclBitParam = LclBitParam And BCLR(7)
            End If
            'Service 2 reset
            LclBoolParam = ChckBx_Cnfg_Srvc2_Rst.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(8)
            Else
                LclBitParam = LclBitParam And BCLR(8)
            End If
            'Service 3 reset
            LclBoolParam = ChckBx_Cnfg_Srvc3_Rst.Checked
            If LclBoolParam Then
                LclBitParam = LclBitParam Or BSET(9)
            Else
                LclBitParam = LclBitParam And BCLR(9)
            End If
            ' All engine flag bits are written back in this one assignment. If an exception
            ' happens before it, the engine bit word stays as it was, even though earlier register
            ' writes have already happened.
            CnfgEngPrm.BitParam(0) = LclBitParam

            ' '// PROGRAM Configuration Page:Service Maintenance Settings LiquidLevel
            LclBoolParam = ChckBx_Eng_Srv_Opt_MntDone.Checked
            ' Bit 12 of program word 3 follows the maintenance-done checkbox. The other bits of
            ' that word keep the values read at the start of the method.
            If LclBoolParam Then
                LclPrgSeq = LclPrgSeq Or BSET(12)
            Else
                LclPrgSeq = LclPrgSeq And BCLR(12)
            End If
            ' This is the last write of the method. If any earlier step throws, program word 3 is
            ' left unchanged.
            CnfgPrgPrm.BitParam(3) = LclPrgSeq

        Catch Ex As Exception
            ' The error is shown in a message box. Registers assigned before the failing step keep
            ' their new values, and registers after it keep their old ones.
            MsgBox(SubNam & " : ---> " & Ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try

    End Sub

End Class
End Namespace
