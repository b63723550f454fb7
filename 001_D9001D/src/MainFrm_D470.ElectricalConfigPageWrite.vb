' Loads the electrical configuration held in CnfgElcPrm into the controls of the electrical
' configuration page. Numeric registers from SRegParam go into up-down controls, and a few are
' rescaled on the way. Packed flag words from SRegParam(58) and BitParam are split into check
' boxes, one bit position per box. CnfgElcPrm must be filled before SetPageElcConfig is called,
' because the routine only reads from it.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the electrical parameters shown on this page. SRegParam is an indexed register array
    ''' and BitParam holds 16-bit flag words, and both are read by position below.
    ''' </summary>
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr

#Region "Set Parameters"
    '******************************  SET PARAMETERS  ***************************** 
    Private Sub SetPageElcConfig()

        ' Any exception stops the copy at the failing line, so controls later in the list keep
        ' their old values and the error is only reported in a message box.
        Try
            Dim DecValTmp As Decimal = 0
            ' Reloaded from a different flag word before each group of check boxes, and each box
            ' in a group reads its own bit position.
            Dim BitVar As UInt16
            ' The stored register value is used directly as the combo box index, with no scaling.
            SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(56))
            'Unit
            SetNumUpDwnValue(NumUpDwn_Elc_AlrmMuteTime, CnfgElcPrm.SRegParam(2))
            ' Register 0 is stored in units of 5, so a raw 40 is shown as 200.
            SetNumUpDwnValue(NumUpDwn_Cnfg_ElcCurTrns, CDec(CnfgElcPrm.SRegParam(0)) * 5)
            ' Register 1 is stored in tenths, and the Decimal conversion keeps the fraction, so a
            ' raw 4005 is shown as 400.5.
            SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, CDec(CnfgElcPrm.SRegParam(1)) / 10)
            ' Any nonzero value counts as enabled, not only 1.
            ChckBx_Elc_PhSeqEnb.Checked = (CnfgElcPrm.SRegParam(3) <> 0)
            SetNumUpDwnValue(NumUpDwn_Elc_KWTickPulse, CnfgElcPrm.SRegParam(54))
            ' SRegParam(58) is a flag word, and bits 0 through 6 each drive one reset option.
            BitVar = CnfgElcPrm.SRegParam(58)
            ChckBx_Elc_RstrtMinMax.Checked = ChckBitOnValue(BitVar, 0)
            ChckBx_Elc_RstKwhCnt.Checked = ChckBitOnValue(BitVar, 1)
            ChckBx_Elc_Rst_KwhExp_Cnt.Checked = ChckBitOnValue(BitVar, 2)
            ChckBx_Elc_Rst_KvarhInd_Cnt.Checked = ChckBitOnValue(BitVar, 3)
            ChckBx_Elc_Rst_KvarhCap_Cnt.Checked = ChckBitOnValue(BitVar, 4)
            ChckBx_Elc_Rst_InpCnt1.Checked = ChckBitOnValue(BitVar, 5)
            ChckBx_Elc_Rst_InpCnt2.Checked = ChckBitOnValue(BitVar, 6)
            'Input Voltage Alarm. 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpVoltLowAlrm, CnfgElcPrm.SRegParam(4))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpVoltHighAlrm, CnfgElcPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpAlrmTime, CnfgElcPrm.SRegParam(6))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1, CnfgElcPrm.SRegParam(7))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1, CnfgElcPrm.SRegParam(8))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2, CnfgElcPrm.SRegParam(9))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2, CnfgElcPrm.SRegParam(10))
            'Output Voltage Alarm. 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutVoltLowAlrm, CnfgElcPrm.SRegParam(13))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutVoltHighAlrm, CnfgElcPrm.SRegParam(14))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutAlrmTime, CnfgElcPrm.SRegParam(15))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1, CnfgElcPrm.SRegParam(16))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1, CnfgElcPrm.SRegParam(17))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2, CnfgElcPrm.SRegParam(18))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2, CnfgElcPrm.SRegParam(19))
            ' Only bits 4 and 7 of BitParam(1) are read here, for the input and output voltage
            ' alarm locks.
            BitVar = CnfgElcPrm.BitParam(1)
            ChckBx_Elc_InpVoltAlrmLock.Checked = ChckBitOnValue(BitVar, 4)
            ChckBx_Elc_OutVoltAlrmLock.Checked = ChckBitOnValue(BitVar, 7)

            'Voltage Unbalance Alarm. 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_VoltUnbAlrm, CnfgElcPrm.SRegParam(49))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_VoltUnbDur, CnfgElcPrm.SRegParam(50))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_MinVolt, CnfgElcPrm.SRegParam(55))

            ' Reloads BitParam(1) so that the frequency alarm lock below reads bit 10 of the same
            ' word.
            BitVar = CnfgElcPrm.BitParam(1)

            'Frequency Alarm. 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_FreqLowAlrm1, CnfgElcPrm.SRegParam(22))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_FreqHighAlrm1, CnfgElcPrm.SRegParam(23))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_FreqAlrmTime1, CnfgElcPrm.SRegParam(24))
            ChckBx_Elc_FreqAlrmLock1.Checked = ChckBitOnValue(BitVar, 10)

            'Current Alarm. 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrHighAlrm, CnfgElcPrm.SRegParam(31))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrAlrmTime, CnfgElcPrm.SRegParam(GnrlSer2TimeCntrRst))

            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrHighAlrm1, CnfgElcPrm.SRegParam(33))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrHighAlrm2, CnfgElcPrm.SRegParam(34))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrHighAlrm3, CnfgElcPrm.SRegParam(35))
            'Current Unbalance Alarm.
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrUnbAlrm, CnfgElcPrm.SRegParam(51))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_CurrUnbDur, CnfgElcPrm.SRegParam(52))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_MinCurr, CnfgElcPrm.SRegParam(57))

            ' The current alarm lock comes from bit 11 of BitParam(0), not from BitParam(1) like
            ' the unbalance flags just below.
            BitVar = CnfgElcPrm.BitParam(0)
            ChckBx_Elc_CurrAlrmLock.Checked = ChckBitOnValue(BitVar, 11)

            ' Bits 2 and 3 of BitParam(1) hold the load relay and lock flags for current
            ' unbalance.
            BitVar = CnfgElcPrm.BitParam(1)
            ChckBx_Elc_LoadRlyCurrUnb.Checked = ChckBitOnValue(BitVar, 2)
            ChckBx_Elc_CurrUnbLock.Checked = ChckBitOnValue(BitVar, 3)

            '7113  I N T E R    U N I T    P R O T E C T I O N . 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_AcPowLowAlrm, CnfgElcPrm.SRegParam(36))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_AcPowhighAlrm, CnfgElcPrm.SRegParam(37))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_AcAlrmDur, CnfgElcPrm.SRegParam(38))
            'Reactive Power. 
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_RactPowLowAlrm, CnfgElcPrm.SRegParam(39))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_RactPowhighAlrm, CnfgElcPrm.SRegParam(40))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_RactAlrmDur, CnfgElcPrm.SRegParam(41))
            'Power Factor
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_PFLowAlrm, CDec(CnfgElcPrm.SRegParam(42)) / 1000)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_PFhighAlrm, CDec(CnfgElcPrm.SRegParam(43)) / 1000)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_PFAlrmDur, CnfgElcPrm.SRegParam(44))


            ' Bits 4 through 9 of BitParam(0) form pairs of load relay and lock flags, one pair
            ' each for active power, reactive power and power factor.
            BitVar = CnfgElcPrm.BitParam(0)
            ChckBx_Elc_LoadRlyActAlrm.Checked = ChckBitOnValue(BitVar, 4)
            ChckBx_Elc_ActAlrmLock.Checked = ChckBitOnValue(BitVar, 5)
            ChckBx_Elc_LoadRlyRactAlrm.Checked = ChckBitOnValue(BitVar, 6)
            ChckBx_Elc_RactAlrmLock.Checked = ChckBitOnValue(BitVar, 7)
            ChckBx_Elc_LoadRlyPFAlrm.Checked = ChckBitOnValue(BitVar, 8)
            ChckBx_Elc_PFAlrmLock.Checked = ChckBitOnValue(BitVar, 9)

            '7113  U N I T    P R O T E C T I O N.
            'THD-V (Input Voltage Distortion)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_ThdvHighAlrm, CnfgElcPrm.SRegParam(45))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_ThdvAlrmDur, CnfgElcPrm.SRegParam(46))
            'THD-I (Input Current Distortion)
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_ThdiHighAlrm, CnfgElcPrm.SRegParam(47))
            SetNumUpDwnValue(NumUpDwn_Cnfg_Elc_ThdiAlrmDur, CnfgElcPrm.SRegParam(48))

            ' Bits 12 through 15 of BitParam(0) give the THD-V and THD-I relay and lock pairs,
            ' which completes this word together with bits 4 to 9 and 11.
            BitVar = CnfgElcPrm.BitParam(0)
            'THD-V (Input Voltage Distortion)
            ChckBx_Elc_LoadRlyThdvAlrm.Checked = ChckBitOnValue(BitVar, 12)
            ChckBx_Elc_THDVAlrmLock.Checked = ChckBitOnValue(BitVar, 13)
            'THD-I (Input Current Distortion)
            ChckBx_Elc_LoadRlyThdiAlrm.Checked = ChckBitOnValue(BitVar, 14)
            ChckBx_Elc_THDIAlrmLock.Checked = ChckBitOnValue(BitVar, 15)


        Catch ex As Exception
            ' The message uses ex.ToString, so it shows the exception type and stack trace as well
            ' as the message.
            MessageBox.Show("SetPageElcConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try

    End Sub
#End Region


End Class
End Namespace
