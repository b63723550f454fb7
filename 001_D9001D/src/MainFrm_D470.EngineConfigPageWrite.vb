' Fills the engine configuration page of the main form from the configuration copy held on the PC.
' SetPageEngConfig reads engine registers by index from CnfgEngPrm and a few program registers
' from CnfgPrgPrm. It scales each raw value into display units and pushes it into numeric up-down
' controls through SetNumUpDwnValue, or into checkboxes directly or through ChckBitOnValue. Engine
' registers 73 to 83 are copied into MBVariable.GensetMultiLoadParameters, and
' LoadValuesToGUI_GensetMultiLoadParameters is then called. The page shows whatever the two
' structures hold at call time.
Imports System.IO.Ports
Imports System.Management
Imports D9001D.PasswordClass
Imports D9001D.ConfigStrctr
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Offset subtracted from the probe, high-alarm and low-alarm temperature registers before
    ''' display, so a raw 425 appears as 25 and a raw 380 as -20.
    ''' </summary>
    Public Const MaxEventNum As Integer = 400

    '----------------------------------------------------------------------------------------------
    '                       Variable used to save configuration on PC
    '----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Engine registers are read from this structure by index through SRegParam. This page uses
    ''' indexes 0 to 83.
    ''' </summary>
    Public CnfgEngPrm As EngPrmStrctr
    '-------------------------------------------------------------------------------------------------
    '                               Variable used to activate general operations
    '-------------------------------------------------------------------------------------------------
    Const GnrlSer2TimeCntrRst As Integer = &H20 '[0000 0000 0010 0000]

    ''' <summary>
    ''' Every step runs inside one Try, so the first failing conversion or control assignment stops
    ''' the rest of the page. Controls already set keep their new values, and the error is reported
    ''' in a message box instead of propagating to the caller.
    ''' </summary>
    Private Sub SetPageEngConfig()
        Dim SRegHF As UShort
        Dim BitRegHF As UShort
        Try
            ' Registers passed without arithmetic go to the control in their raw units.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_PerReg, CnfgEngPrm.SRegParam(0))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_NightModOutVolt, CnfgEngPrm.SRegParam(57))
            ' CDec forces decimal division so tenths survive: a raw 235 shows as 23.5, where
            ' integer division would drop the fraction.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_NightModNR_HighLim, CDec(CnfgEngPrm.SRegParam(58)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_NightModNR_LowLim, CDec(CnfgEngPrm.SRegParam(59)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr, CnfgEngPrm.SRegParam(60))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim, CnfgEngPrm.SRegParam(62))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim, CnfgEngPrm.SRegParam(63))

            ' The numeric register becomes a Boolean by standard VB conversion: zero unchecks the
            ' box and any nonzero value checks it.
            ChckBx_Cnfg_Eng_MotorIdleRelOff.Checked = CnfgEngPrm.SRegParam(61)
            ChckBx_Cnfg_Eng_BypassRelOnInpWarn.Checked = CnfgEngPrm.SRegParam(64)

            ChckBx_Cnfg_Eng_SerWarnEn.Checked = CnfgEngPrm.SRegParam(50)

            ' Register 56 is read once into a local and then tested bit by bit.
            SRegHF = CnfgEngPrm.SRegParam(56)
            ' ChckBitOnValue is given a bit number, not a mask; the trailing comment gives the
            ' matching mask, so bit 2 corresponds to 0x0004.
            ChckBx_Elc_LoadRlyThdvAlrm.Checked = ChckBitOnValue(SRegHF, 0) '[0x0001]
            ChckBx_Elc_THDVAlrmLock.Checked = ChckBitOnValue(SRegHF, 1) '[0x0002]
            ChckBx_Elc_LoadRlyThdiAlrm.Checked = ChckBitOnValue(SRegHF, 2) '[0x0004]
            ChckBx_Elc_THDIAlrmLock.Checked = ChckBitOnValue(SRegHF, 3) '[0x0008]

            Me.ChckBx_Elc_THDVAlrmLock.Checked = ChckBitOnValue(SRegHF, 4) '[0x0010]
            Me.ChckBx_Elc_LoadRlyThdiAlrm.Checked = ChckBitOnValue(SRegHF, 5) '[0x0020]
            Me.ChckBx_Elc_THDIAlrmLock.Checked = ChckBitOnValue(SRegHF, 6) '[0x0040]

            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_Mot1SerTime, CnfgEngPrm.SRegParam(51))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_Mot2SerTime, CnfgEngPrm.SRegParam(52))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_Mot3SerTime, CnfgEngPrm.SRegParam(53))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_GenSer1Hour, CnfgEngPrm.SRegParam(54))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_GenSer2Hour, CnfgEngPrm.SRegParam(55))

            ' The four load-level blocks L0 to L3 share one layout, seven registers apart,
            ' starting at 1, 8, 15 and 22. Each block holds output voltage, high and low
            ' normal-range limits in tenths, unscaled speed-control limits, and motor speed.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L0_OutVolt, CnfgEngPrm.SRegParam(1))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim, CDec(CnfgEngPrm.SRegParam(2)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim, CDec(CnfgEngPrm.SRegParam(3)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim, CnfgEngPrm.SRegParam(4))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim, CnfgEngPrm.SRegParam(5))
            ' Motor speed is stored divided by four, so a raw 375 displays as 1500.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L0_MotorSpeed, CDec(CnfgEngPrm.SRegParam(6)) * 4)

            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L1_OutVolt, CnfgEngPrm.SRegParam(8))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim, CDec(CnfgEngPrm.SRegParam(9)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim, CDec(CnfgEngPrm.SRegParam(10)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim, CnfgEngPrm.SRegParam(11))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim, CnfgEngPrm.SRegParam(12))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L1_MotorSpeed, CDec(CnfgEngPrm.SRegParam(13)) * 4)

            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L2_OutVolt, CnfgEngPrm.SRegParam(15))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim, CDec(CnfgEngPrm.SRegParam(16)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim, CDec(CnfgEngPrm.SRegParam(17)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim, CnfgEngPrm.SRegParam(18))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim, CnfgEngPrm.SRegParam(19))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L2_MotorSpeed, CDec(CnfgEngPrm.SRegParam(20)) * 4)

            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L3_OutVolt, CnfgEngPrm.SRegParam(22))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim, CDec(CnfgEngPrm.SRegParam(23)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim, CDec(CnfgEngPrm.SRegParam(24)) / 10)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim, CnfgEngPrm.SRegParam(25))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim, CnfgEngPrm.SRegParam(26))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_L3_MotorSpeed, CDec(CnfgEngPrm.SRegParam(27)) * 4)

            ' The three temperature channels repeat one layout seven registers apart, starting at
            ' 29, 36 and 43: probe, high alarm, warning flag, low alarm, offset, fan on, fan off.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_TmpPr1, CnfgEngPrm.SRegParam(29) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_HighTmpAlrm1, CnfgEngPrm.SRegParam(30) - MaxEventNum)
            ' The constant used as the index here evaluates to 32, which is the low-alarm slot of
            ' channel 1 in that layout.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_LowTmpAlrm1, CnfgEngPrm.SRegParam(GnrlSer2TimeCntrRst) - MaxEventNum)
            ' The offset register is biased by 20, so a raw 20 means zero offset and a raw 17
            ' shows as -3.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_OffsetTemp1, CnfgEngPrm.SRegParam(33) - 20)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_FanOnTemp1, CnfgEngPrm.SRegParam(34))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_FanOffTemp1, CnfgEngPrm.SRegParam(35))

            ' The warning flag sits between the high and low alarm registers of its channel, at
            ' 31, 38 and 45.
            Me.ChckBx_Eng_HighTempWarn1.Checked = CnfgEngPrm.SRegParam(31)

            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_TmpPr2, CnfgEngPrm.SRegParam(36) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_HighTmpAlrm2, CnfgEngPrm.SRegParam(37) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_LowTmpAlrm2, CnfgEngPrm.SRegParam(39) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_OffsetTemp2, CnfgEngPrm.SRegParam(40) - 20)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_FanOnTemp2, CnfgEngPrm.SRegParam(41))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_FanOffTemp2, CnfgEngPrm.SRegParam(42))

            Me.ChckBx_Eng_HighTempWarn2.Checked = CnfgEngPrm.SRegParam(38)

            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_TmpPr3, CnfgEngPrm.SRegParam(43) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_HighTmpAlrm3, CnfgEngPrm.SRegParam(44) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_LowTmpAlrm3, CnfgEngPrm.SRegParam(46) - MaxEventNum)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_OffsetTemp3, CnfgEngPrm.SRegParam(47) - 20)
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_FanOnTemp3, CnfgEngPrm.SRegParam(48))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_FanOffTemp3, CnfgEngPrm.SRegParam(49))

            Me.ChckBx_Eng_HighTempWarn3.Checked = CnfgEngPrm.SRegParam(45)

            ' These two values come from CnfgPrgPrm rather than the engine structure, so this page
            ' also depends on the program configuration having been read.
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_CrnkThtCnt_Mpu, CnfgPrgPrm.SRegParam(23))
            Me.SetNumUpDwnValue(NumUpDwn_Cnfg_Eng_LLim_Pmp, CnfgPrgPrm.SRegParam(25))

            ' Bit 8 (mask 0x0100) of program bit word 3 drives ChckBx_Cnfg_Eng_FahDispp.
            BitRegHF = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_Eng_FahDispp.Checked = ChckBitOnValue(BitRegHF, 8) '[0x0100]

            ' Engine registers 73 to 83 map in order to slots 0 to 10 of the shared array. They
            ' are copied raw, with no scaling or offset.
            MBVariable.GensetMultiLoadParameters(0) = CnfgEngPrm.SRegParam(73)
            MBVariable.GensetMultiLoadParameters(1) = CnfgEngPrm.SRegParam(74)
            MBVariable.GensetMultiLoadParameters(2) = CnfgEngPrm.SRegParam(75)
            MBVariable.GensetMultiLoadParameters(3) = CnfgEngPrm.SRegParam(76)
            MBVariable.GensetMultiLoadParameters(4) = CnfgEngPrm.SRegParam(77)
            MBVariable.GensetMultiLoadParameters(5) = CnfgEngPrm.SRegParam(78)
            MBVariable.GensetMultiLoadParameters(6) = CnfgEngPrm.SRegParam(79)
            MBVariable.GensetMultiLoadParameters(7) = CnfgEngPrm.SRegParam(80)
            MBVariable.GensetMultiLoadParameters(8) = CnfgEngPrm.SRegParam(81)
            MBVariable.GensetMultiLoadParameters(9) = CnfgEngPrm.SRegParam(82)
            MBVariable.GensetMultiLoadParameters(10) = CnfgEngPrm.SRegParam(83)
            ' Called only after all eleven slots have been written, so it sees the complete set
            ' from this read.
            LoadValuesToGUI_GensetMultiLoadParameters()

        Catch ex As Exception
            ' The message carries the method name and the full exception text, including the stack
            ' trace.
            MessageBox.Show("SetPageEngConfig() ---> : " + ex.ToString(), "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub

End Class
End Namespace
