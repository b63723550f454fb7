' Keeps pairs of trackbar and numeric up-down controls in step, reads the device's whole
' configuration, and converts between register blocks and configuration structures in both
' directions. Every sync handler does nothing while AllEvntEnb is False. GetDeviceCnfgAll does its
' work in this order: it copies DevTypInfo into PrmTypInfo, unlocks reading with the password, and
' fills MBRdRegBuf through Glb_ReadHoldingRegister. It then runs sixteen parsers, and only when
' their results total 16 does it enable the write buttons and set ReadSequenceSuccesfullyDone.
' Each block handled here spans 128 registers: a 0xAAAA mark at offset 0, a checksum at offset 1,
' parameters from offset 2, and bit parameters at offsets 120 to 127. The InitSet functions copy a
' block from MBRdRegBuf into a structure, and the InitGet functions write that structure to the
' same offsets of MBWrRegBuf, storing a byte-sum checksum in ChckSumBuf at index 0, 1 or 2.
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ' IO Channel parsing maximum index

    '******************************************************************************************************************************************
    ' // Configuration strutures for the program are stored in these structures..
    '******************************************************************************************************************************************
    ' // Configuration Values Structures
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr

    ''' <summary>
    ''' Holds the engine block as GetDeviceCnfgAll reads it, filled through InitSetCnfgEngPrm from
    ''' register 256 of MBRdRegBuf.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

    '******************************************************************************************************************************************
    ' // Check sums buffer
    '******************************************************************************************************************************************
    Private ChckSumBuf As UShort()

    ' // Minimum allowed polling time for device
    Public Const MBPollTimeMin As Integer = 100

    ' // Read sequence is done successfully. Device cofiguration data is valid after read complete
    Public ReadSequenceSuccesfullyDone As Boolean

    ' // This variables identifies the configuration is done over GSM or not
    Public isGSMOverScada As Boolean

    ''' <summary>
    ''' Each TrackBar below pairs with the NumericUpDown of the same suffix, and the handlers in
    ''' this file copy a value from one to the other, either directly or with a fixed offset or
    ''' scale.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MsgDly_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FMIMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FMIMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_SPNMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SPNMask_J1939 As System.Windows.Forms.TrackBar

    '*******************************************************************************************************************************************
    ' // Local time zone value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As Object, e As EventArgs)
        ' The pair is not synchronized while AllEvntEnb is False. Setting a TrackBar's Value in
        ' code does not raise Scroll, so this write does not bounce back; the Scroll handler's
        ' write to the NumericUpDown raises ValueChanged, which only sets the TrackBar to the
        ' position it already has.
        If AllEvntEnb Then
            ' The TrackBar holds the zone shifted by 12, so a zone of -3 puts it at 9 and a zone
            ' of 12 puts it at 24. CInt rounds a fractional Decimal half to even, so 5.5 becomes
            ' 17.5 and then 18. A value outside the TrackBar's Minimum..Maximum throws
            ' ArgumentOutOfRangeException.
            Me.TrckBr_Cnfg_LclTmZn.Value = CInt(Me.NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' Reverses the offset, so position 9 gives a zone of -3.
            Me.NumUpDwn_Cnfg_LclTmZn.Value = Me.TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

    '*******************************************************************************************************************************************
    ' // Start request time out timer value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' Copied unchanged apart from CInt, which rounds any fraction half to even because a
            ' TrackBar only holds integers.
            Me.TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = CInt(Me.NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' The Integer widens to Decimal, but a position outside the NumericUpDown's
            ' Minimum..Maximum throws ArgumentOutOfRangeException.
            Me.NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = Me.TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    '*******************************************************************************************************************************************
    ' // J1939 message delay value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' Same one-to-one copy as the start request timeout pair.
            Me.TrckBr_Cnfg_MsgDly_J1939.Value = CInt(Me.NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            Me.NumUpDwn_Cnfg_MsgDly_J1939.Value = Me.TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    '*******************************************************************************************************************************************
    ' // J1939 speed value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' One-to-one copy, with CInt rounding any fraction.
            Me.TrckBr_Cnfg_SpeedAbs_J1939.Value = CInt(Me.NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            Me.NumUpDwn_Cnfg_SpeedAbs_J1939.Value = Me.TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    '*******************************************************************************************************************************************
    ' // Cranking oil pump stop pressure value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' The TrackBar keeps the pressure in tenths, so 2.5 becomes 25. A second decimal place
            ' is rounded half to even, so 2.55 gives 25.5 and then 26.
            Me.TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = CInt(Me.NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' The / operator on an Integer yields a Double, which CDec turns back into a Decimal,
            ' so position 25 gives 2.5.
            Me.NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = CDec(Me.TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10)
        End If
    End Sub

    '*******************************************************************************************************************************************
    ' // J1939 SPN mask value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' One-to-one copy, with CInt rounding any fraction.
            Me.TrckBr_Cnfg_SPNMask_J1939.Value = CInt(Me.NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            Me.NumUpDwn_Cnfg_SPNMask_J1939.Value = Me.TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    '*******************************************************************************************************************************************
    ' // J1939 FMI mask value synchronization
    '*******************************************************************************************************************************************
    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            ' One-to-one copy, with CInt rounding any fraction.
            Me.TrckBr_Cnfg_FMIMask_J1939.Value = CInt(Me.NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As Object, e As EventArgs)
        If AllEvntEnb Then
            Me.NumUpDwn_Cnfg_FMIMask_J1939.Value = Me.TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

    '******************************************************************************************************************************************
    ' // Gets all the parameters of the device. Configuration, Synoptic data, Command data etc.. All the data that can be applied is read by this function.
    ' // If complete reading is executed successfully this function will return 1. 
    '*******************************************************************************************************************************************
    Public Function GetDeviceCnfgAll() As Byte

        ' Returns 1 only when the unlock, the register read and all sixteen parsers succeed.
        ' Otherwise it returns the unlock's result, the read's result, or 0 when the parser total
        ' is short of 16 or an exception escapes, so only a value of 1 means success.
        Try

            ' // Holds the error code that function returns or sub functions returns..
            Dim RetErrVal As Byte = 0
            ' // Holds the parsing index for the data that has been read..
            Dim AllPrmBufIx As Integer = 0

            ' PrmTypInfo takes the first three entries of DevTypInfo before any device traffic, so
            ' they are already copied when a later step fails.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)

            PrmTypInfo(2) = DevTypInfo(2)

            '****************************************************************************************
            ' // Read the configuration of the synoptic data
            '****************************************************************************************
            ' // Unlocks the device configuration reading with password..

            RetErrVal = UnLockDevCnfgRdPassWord()

            ' Only a return of exactly 1 from the unlock counts as success. Any other value skips
            ' the read and goes back to the caller unchanged.
            If RetErrVal = 1 Then

                ' // If it is gsm over SCADA, read certain parameters part by part again 
                If isGSMOverScada Then
                    '/*************************************************************************************
                    ' // Read Holding Registers of the device space to read the configuration data of device
                    '//***********************************************************************************
                    System.Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    ' Both branches clear the read buffer and pass 128US first. This branch passes
                    ' MBPollTimeMin (100) and HarmChnIxMax as the other SetMBVars arguments and to
                    ' the progress bar, where the other branch passes 64 and 30.
                    SetMBVars(128US, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    Me.TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' Cleared before the read, so any failure below leaves it False. Only the
                    ' all-blocks branch sets it True.
                    ReadSequenceSuccesfullyDone = False
                    RetErrVal = Glb_ReadHoldingRegister()
                Else

                    '/*************************************************************************************
                    ' // Read Holding Registers of the device space to read the configuration data of device
                    '//***********************************************************************************
                    System.Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128US, CByte(64), CByte(30))
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    Me.TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    ' A result other than 1 skips parsing, goes to the failure branch and is
                    ' returned as it is.
                    RetErrVal = Glb_ReadHoldingRegister()

                End If


                ' // Parse the data of the device : pars configuration first
                If RetErrVal = 1 Then

                    ' // Program Parameters
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgPrgPrm()

                    ' // Electrical Model Parameters
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgElcPrm()

                    ' // Engine Parameters
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgEngPrm()

                    ' // Extra Engine Parameters
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgExtrPrm()

                    ' // IO Parameters
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgIOPrm()

                    ' // Send configuration values for 0 and 1 Numbers
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgSnd01Prm()

                    ' // Send configuration values for 2 and 3 Numbers
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgSnd23Prm()

                    ' // Send configuration values for 4 and 5 Numbers
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgSnd45Prm()

                    ' // Send configuration values for 6 and 7 Numbers
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgSnd67Prm()

                    ' // Communication Parameters
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgCommPrm()

                    ' // Complete Synoptic
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgSynPrm()

                    ' // Configurable parameters 1
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgInStr1Prm()

                    ' // Configurable parameters 2
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgInStr2Prm()

                    ' // Configurable parameters 3
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgInStr3Prm()

                    ' // Configurable parameters 4
                    AllPrmBufIx = AllPrmBufIx + InitSetCnfgInStr4Prm()

                    ' // Gsm pin number
                    AllPrmBufIx = AllPrmBufIx + InitGSMPinNumber()
                    '===================================================================================================================
                    If AllPrmBufIx = 16 Then
                        ' AllPrmBufIx counts found blocks rather than indexing a buffer. Each
                        ' parser in this file returns 1 when its block's mark is 0xAAAA and 0
                        ' otherwise, and all sixteen run even after one fails, so one missing
                        ' block gives a total of 15 and takes the else branch.
                        Me.Btn_WrToDev.Enabled = True
                        Me.Btn_WrToFile.Enabled = True
                        Me.TlStrp_ReadState.Text = languageDict("ReadDone")
                        ' Every exit path turns the progress display off with the same arguments.
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ' Set True only here, after every parser has found its block.
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Me.Btn_WrToDev.Enabled = False
                        Me.Btn_WrToFile.Enabled = False
                        Me.TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Forced to 0 because the register read itself returned 1. Without it, the
                        ' caller would see success even though a block was missing.
                        RetErrVal = 0
                    End If

                Else

                    ' // Disable the Write to device button since there is a problem with reading the configuration..

                    Me.Btn_WrToDev.Enabled = False

                    ' Both write buttons stay disabled when the configuration was not fully read,
                    ' so writing is not offered after a partial read.
                    Me.Btn_WrToFile.Enabled = False

                    ' PrmTypInfo is cleared on this path and on an exception, not on a password
                    ' failure.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)

                    Me.TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False

                End If

            Else

                ' On a password failure the write buttons keep their earlier state, and the
                ' unlock's own return value goes back to the caller.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Me.TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False

            End If

            ' // Return Error value
            Return RetErrVal


        Catch ex As Exception

            If False Then
                MsgBox("GetDeviceCnfgAll() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An exception not caught inside a called function disables both write buttons, clears
            ' PrmTypInfo and shows ReadFail.
            Me.Btn_WrToDev.Enabled = False
            Me.Btn_WrToFile.Enabled = False
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            SetPrgrssBrVal(False, 64, 32, 1, 0)

            Me.TlStrp_ReadState.Text = languageDict("ReadFail")

            ' Returns 0 without touching ReadSequenceSuccesfullyDone, which keeps whatever value
            ' it had when the exception was thrown.
            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Initialize the calibration parameters that are sent by MBRdBuf for the device..
    '*******************************************************************************************************************************************
    Private Function InitSetCnfgCalibPrm() As Byte

        ' The block starts at register jj (0): mark, checksum, eight 32-bit values in registers
        ' 2..17, 102 single-register values in 18..119 and eight bit-parameter registers in
        ' 120..127, 128 registers in all. Returns 1 when the mark matches, and 0 otherwise.
        Try

            Dim RetValue As Byte = 0
            Dim ii As Integer, jj As Integer = 0

            ' // Configuration Parameters
            ' // Calibration Parameters
            ' // Block Init Mark
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(jj + 0)
            ' // Block CheckSum
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(jj + 1)

            ' The mark and checksum are stored before this test, so a missing block still
            ' overwrites them, while the parameter arrays keep their old values.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' Each 32-bit value is read high word first, so registers 0x0001 and 0x86A0 give 1 *
            ' 65536 + 34464 = 100000.
            For ii = 0 To 7 Step 1
                ' // DRegParam parameters
                CnfgCalibPrm.DRegParam(ii) = CUInt(MBRdRegBuf(jj + 2 + ii * 2)) * 65536UI + MBRdRegBuf(jj + 3 + ii * 2)
            Next

            For ii = 0 To 101 Step 1
                ' // SRegParam parameters
                CnfgCalibPrm.SRegParam(ii) = CInt(MBRdRegBuf(jj + 18 + ii))
            Next

            For ii = 0 To 7 Step 1
                ' // BitParam parameters
                CnfgCalibPrm.BitParam(ii) = CInt(MBRdRegBuf(jj + 120 + ii))
            Next

            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An exception gives 0, the same as a missing mark, so the caller cannot tell the two
            ' cases apart.
            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Initialize the calibration parameters that are sent by MBWrBuf for the device to write..
    '*******************************************************************************************************************************************
    Private Function InitGetCnfgCalibPrm() As Byte

        ' Mirrors InitSetCnfgCalibPrm, writing CnfgCalibPrm into registers 0..127 of MBWrRegBuf at
        ' the same offsets. Register 1 stays 0 and the computed checksum goes to ChckSumBuf(0)
        ' instead. When the mark is not 0xAAAA, only registers 0 and 1 are written and 0 is
        ' returned.
        Try

            Dim ChckSumVal As UShort
            Dim RetValue As Byte = 0

            Dim ii As Integer, jj As Integer = 0

            ' // Configuration Parameters
            ' // Calibration Parameters
            ' // Block Init Mark
            MBWrRegBuf(jj + 0) = CnfgCalibPrm.BlockInitMark
            ' // Block CheckSum
            MBWrRegBuf(jj + 1) = 0

            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' Each 32-bit value is split high word first, the reverse of the read, so 100000
            ' (0x000186A0) becomes 0x0001 and then 0x86A0.
            For ii = 0 To 7 Step 1
                ' // DRegParam parameters
                MBWrRegBuf(jj + 2 + ii * 2) = CUShort((CnfgCalibPrm.DRegParam(ii) >> 16) And &HFFFF)
                MBWrRegBuf(jj + 3 + ii * 2) = CUShort((CnfgCalibPrm.DRegParam(ii) And &HFFFF))
            Next

            ' CUShort throws OverflowException for a value below 0 or above 65535. The Catch turns
            ' that into a return of 0, leaving the buffer partly written.
            For ii = 0 To 101 Step 1
                ' // SRegParam parameters
                MBWrRegBuf(jj + 18 + ii) = CUShort(CnfgCalibPrm.SRegParam(ii))
            Next

            For ii = 0 To 7 Step 1
                ' // BitParam parameters
                MBWrRegBuf(jj + 120 + ii) = CUShort(CnfgCalibPrm.BitParam(ii))
            Next

            ChckSumVal = 0

            ' // Clculate the check sum value
            For ii = 2 To 127 Step 1
                ' Adds the low and high byte of every register from 2 to 127, so 0x1234
                ' contributes 0x12 + 0x34 = 70. With 126 registers the sum is at most 126 * 2 *
                ' 255 = 64260, so this CUShort never overflows.
                ChckSumVal = CUShort(ChckSumVal + (MBWrRegBuf(jj + ii) And &HFF) + (MBWrRegBuf(jj + ii) >> 8))
            Next

            ' The checksum is kept in ChckSumBuf, not in register 1 of MBWrRegBuf.
            ChckSumBuf(0) = ChckSumVal
            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgCalibPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Program Local Parameters from device
    '*******************************************************************************************************************************************
    Private Function InitSetCnfgPrgPrm() As Byte

        ' The program block also starts at register 0. It holds three 32-bit values, high word
        ' first, in 2..7; ten WReg values in 8..17; sixty SReg values in 18..77; two 21-byte
        ' server address arrays packed into 78..98; and bit parameters in 120..127. Registers
        ' 99..119 are not read.
        Try

            Dim ii As Integer, jj As Integer = 0
            Dim RetValue As Byte = 0

            ' // Configuration Parameters
            ' // Program Parameters

            ' // Block Init Mark
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(0 + jj)

            ' // Block CheckSum
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(1 + jj)

            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' // DRegParam parameters

            For ii = 0 To 2 Step 1
                CnfgPrgPrm.DRegParam(ii) = CUInt(MBRdRegBuf(jj + 2 + ii * 2)) * 65536UI + MBRdRegBuf(jj + 3 + ii * 2)
            Next

            ' // WRegParam parameters
            For ii = 0 To 9 Step 1
                CnfgPrgPrm.WRegParam(ii) = CInt(MBRdRegBuf(jj + 8 + ii))
            Next

            ' // SRegParam parameters
            For ii = 0 To 59 Step 1
                CnfgPrgPrm.SRegParam(ii) = CInt(MBRdRegBuf(jj + 18 + ii))
            Next

            ' // Server Address 1 and address 2 
            For ii = 0 To 9 Step 1

                ' Bytes are unpacked low byte first, so register 78 = 0x4241 gives RbwSrvrAddr1(0)
                ' = 0x41 and RbwSrvrAddr1(1) = 0x42. The loop fills indexes 0..19 of address 1
                ' from registers 78..87.
                CnfgPrgPrm.RbwSrvrAddr1(2 * ii) = CByte(MBRdRegBuf(jj + 78 + ii) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr1(2 * ii + 1) = CByte(((MBRdRegBuf(jj + 78 + ii) >> 8) And &HFF))

                ' Address 2 is shifted by one byte: its indexes 1..20 come from registers 89..98,
                ' because its index 0 shares register 88 with the last byte of address 1.
                CnfgPrgPrm.RbwSrvrAddr2(2 * ii + 1) = CByte(MBRdRegBuf(jj + 89 + ii) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr2(2 * ii + 2) = CByte(((MBRdRegBuf(jj + 89 + ii) >> 8) And &HFF))

            Next

            ' Register 88 carries two arrays, its low byte being RbwSrvrAddr1(20) and its high
            ' byte RbwSrvrAddr2(0). This lets the two 21-byte arrays fill 42 bytes in 21 registers
            ' with no gap.
            CnfgPrgPrm.RbwSrvrAddr1(20) = CByte(MBRdRegBuf(jj + 88) And &HFF)
            CnfgPrgPrm.RbwSrvrAddr2(0) = CByte(((MBRdRegBuf(jj + 88) >> 8) And &HFF))

            ' // BitParam parameters
            For ii = 0 To 7 Step 1
                CnfgPrgPrm.BitParam(ii) = CInt(MBRdRegBuf(jj + 120 + ii))
            Next

            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgPrgPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An exception, such as an index beyond the end of a buffer or array, returns 0, which
            ' lowers the parser total in GetDeviceCnfgAll.
            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Program Local Parameters to be sent to device
    '*******************************************************************************************************************************************
    Private Function InitGetCnfgPrgPrm() As Byte

        ' Writes CnfgPrgPrm into registers 0..127 of MBWrRegBuf with the layout InitSetCnfgPrgPrm
        ' reads, and stores the checksum in ChckSumBuf(1). Registers 99..119 are not written here,
        ' so they keep whatever MBWrRegBuf already held and still enter the checksum.
        Try

            Dim ChckSumVal As UShort
            Dim ii As Integer, jj As Integer = 0
            Dim RetValue As Byte = 0

            ' // Configuration Parameters
            ' // Program Parameters

            ' // Block Init Mark
            MBWrRegBuf(jj + 0) = CnfgPrgPrm.BlockInitMark

            ' // Block CheckSum
            MBWrRegBuf(jj + 1) = 0

            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' // DRegParam parameters

            For ii = 0 To 2 Step 1
                MBWrRegBuf(jj + 2 + ii * 2) = CUShort((CnfgPrgPrm.DRegParam(ii) >> 16) And &HFFFF)
                MBWrRegBuf(jj + 3 + ii * 2) = CUShort((CnfgPrgPrm.DRegParam(ii) And &HFFFF))
            Next

            ' // WRegParam parameters
            For ii = 0 To 9 Step 1
                MBWrRegBuf(jj + 8 + ii) = CUShort(CnfgPrgPrm.WRegParam(ii))
            Next

            ' // SRegParam parameters
            For ii = 0 To 59 Step 1
                MBWrRegBuf(jj + 18 + ii) = CUShort(CnfgPrgPrm.SRegParam(ii))
            Next

            ' // Server Address 1 and address 2 
            For ii = 0 To 9 Step 1

                ' Packs two bytes per register, low byte first: the += adds the high byte shifted
                ' into bits 8..15, so 0x41 and 0x42 give 0x4241, the inverse of the read.
                MBWrRegBuf(jj + 78 + ii) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * ii) And &HFF)
                MBWrRegBuf(jj + 78 + ii) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * ii + 1)) << 8) And &HFF00)

                MBWrRegBuf(jj + 89 + ii) = CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * ii + 1) And &HFF)
                MBWrRegBuf(jj + 89 + ii) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * ii + 2)) << 8) And &HFF00)

            Next

            ' Rebuilds register 88 from the last byte of address 1 and the first byte of address
            ' 2, matching the split in InitSetCnfgPrgPrm.
            MBWrRegBuf(jj + 88) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF)
            MBWrRegBuf(jj + 88) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00)

            ' // BitParam parameters
            For ii = 0 To 7 Step 1
                MBWrRegBuf(jj + 120 + ii) = CUShort(CnfgPrgPrm.BitParam(ii))
            Next

            ChckSumVal = 0

            ' // Clculate the check sum value
            For ii = 2 To 127 Step 1
                ' Same byte sum over registers 2..127 as the calibration block, stored in slot 1.
                ChckSumVal = CUShort(ChckSumVal + (MBWrRegBuf(jj + ii) And &HFF) + (MBWrRegBuf(jj + ii) >> 8))
            Next

            ChckSumBuf(1) = ChckSumVal

            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgPrgPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Electrical Model Parameters to be read from device
    '*******************************************************************************************************************************************
    Private Function InitSetCnfgElcPrm() As Byte

        ' Unlike the program and calibration blocks, this block's sixteen DReg values are single
        ' registers, not 32-bit pairs. The relative layout is DReg in 2..17, SReg in 18..77, four
        ' 21-byte text arrays in 78..119, and bit parameters in 120..127.
        Try

            ' jj = 128 places this block immediately after the 128-register block at register 0,
            ' so its mark is register 128.
            Dim ii As Integer, jj As Integer = 128

            Dim RetValue As Byte = 0

            ' // Electrical Model Parameters

            ' // Block Init Mark
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(0 + jj)

            ' // Block CheckSum
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(1 + jj)

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' // DRegParam parameters

            For ii = 0 To 15 Step 1
                CnfgElcPrm.DRegParam(ii) = MBRdRegBuf(jj + 2 + ii)
            Next

            ' // SRegParam parameters
            For ii = 0 To 59 Step 1
                CnfgElcPrm.SRegParam(ii) = CInt(MBRdRegBuf(jj + 18 + ii))
            Next

            ' // Email address parameters
            For ii = 0 To 9 Step 1

                ' Four 21-byte arrays share 42 registers, low byte first. Server name 1 uses
                ' 78..87 plus the low byte of 88, server name 2 runs from the high byte of 88
                ' through 98, the account name uses 99..108 plus the low byte of 109, and the
                ' password runs from the high byte of 109 through 119.
                CnfgElcPrm.EMailServerName1(2 * ii) = CByte(MBRdRegBuf(jj + 78 + ii) And &HFF)
                CnfgElcPrm.EMailServerName1(2 * ii + 1) = CByte(((MBRdRegBuf(jj + 78 + ii) >> 8) And &HFF))

                CnfgElcPrm.EMailServerName2(2 * ii + 1) = CByte(MBRdRegBuf(jj + 89 + ii) And &HFF)
                CnfgElcPrm.EMailServerName2(2 * ii + 2) = CByte(((MBRdRegBuf(jj + 89 + ii) >> 8) And &HFF))

                CnfgElcPrm.EMailAccntName(2 * ii) = CByte(MBRdRegBuf(jj + 99 + ii) And &HFF)
                CnfgElcPrm.EMailAccntName(2 * ii + 1) = CByte(((MBRdRegBuf(jj + 99 + ii) >> 8) And &HFF))

                CnfgElcPrm.EMailPswrd(2 * ii + 1) = CByte(MBRdRegBuf(jj + 110 + ii) And &HFF)
                CnfgElcPrm.EMailPswrd(2 * ii + 2) = CByte(((MBRdRegBuf(jj + 110 + ii) >> 8) And &HFF))

            Next

            ' Registers 88 and 109 each straddle two arrays, so their bytes are placed after the
            ' loop.
            CnfgElcPrm.EMailServerName1(20) = CByte(MBRdRegBuf(jj + 88) And &HFF)
            CnfgElcPrm.EMailServerName2(0) = CByte(((MBRdRegBuf(jj + 88) >> 8) And &HFF))

            CnfgElcPrm.EMailAccntName(20) = CByte(MBRdRegBuf(jj + 109) And &HFF)
            CnfgElcPrm.EMailPswrd(0) = CByte(((MBRdRegBuf(jj + 109) >> 8) And &HFF))

            ' // BitParam parameters
            For ii = 0 To 7 Step 1
                CnfgElcPrm.BitParam(ii) = MBRdRegBuf(jj + 120 + ii)
            Next

            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgElcPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An exception returns 0 just like a missing mark, with whatever fields were copied
            ' before it left in place.
            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Electrical Model Parameters to be send to device
    '*******************************************************************************************************************************************
    Private Function InitGetCnfgElcPrm() As Byte

        ' Writes CnfgElcPrm into registers 128..255 of MBWrRegBuf using the layout
        ' InitSetCnfgElcPrm reads, with register 129 left at 0 and the checksum placed in
        ' ChckSumBuf(2). Returns 0 after writing only registers 128 and 129 when the mark is not
        ' 0xAAAA.
        Try

            Dim ChckSumVal As UShort
            Dim ii As Integer, jj As Integer = 128
            Dim RetValue As Byte = 0

            ' // Configuration Parameters
            ' // Electrical Model Parameters

            ' // Block Init Mark
            MBWrRegBuf(jj + 0) = CnfgElcPrm.BlockInitMark

            ' // Block CheckSum
            MBWrRegBuf(jj + 1) = 0

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' // DRegParam parameters

            For ii = 0 To 15 Step 1
                ' A DRegParam value outside 0..65535 makes CUShort throw, so the function returns
                ' 0 with the block partly written.
                MBWrRegBuf(jj + 2 + ii) = CUShort(CnfgElcPrm.DRegParam(ii))
            Next

            ' // SRegParam parameters
            For ii = 0 To 59 Step 1
                MBWrRegBuf(jj + 18 + ii) = CUShort(CnfgElcPrm.SRegParam(ii))
            Next

            For ii = 0 To 9 Step 1

                ' // Email address parameters
                MBWrRegBuf(jj + 78 + ii) = CUShort(CnfgElcPrm.EMailServerName1(2 * ii) And &HFF)
                ' The high byte goes into bits 8..15 while the low byte stays in bits 0..7, so
                ' bytes 0x41 and 0x42 give 0x4241.
                MBWrRegBuf(jj + 78 + ii) += CUShort((CUShort(CnfgElcPrm.EMailServerName1(2 * ii + 1)) << 8) And &HFF00)

                MBWrRegBuf(jj + 89 + ii) = CUShort(CnfgElcPrm.EMailServerName2(2 * ii + 1) And &HFF)
                MBWrRegBuf(jj + 89 + ii) += CUShort((CUShort(CnfgElcPrm.EMailServerName2(2 * ii + 2)) << 8) And &HFF00)

                MBWrRegBuf(jj + 99 + ii) = CUShort(CnfgElcPrm.EMailAccntName(2 * ii) And &HFF)
                MBWrRegBuf(jj + 99 + ii) += CUShort((CUShort(CnfgElcPrm.EMailAccntName(2 * ii + 1)) << 8) And &HFF00)

                MBWrRegBuf(jj + 110 + ii) = CUShort(CnfgElcPrm.EMailPswrd(2 * ii + 1) And &HFF)
                MBWrRegBuf(jj + 110 + ii) += CUShort((CUShort(CnfgElcPrm.EMailPswrd(2 * ii + 2)) << 8) And &HFF00)

            Next

            ' The straddling registers are assembled from two arrays, so EMailServerName1(20) =
            ' 0x00 and EMailServerName2(0) = 0x41 give 0x4100.
            MBWrRegBuf(jj + 88) = CUShort(CnfgElcPrm.EMailServerName1(20) And &HFF)
            MBWrRegBuf(jj + 88) += CUShort((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00)

            MBWrRegBuf(jj + 109) = CUShort(CnfgElcPrm.EMailAccntName(20) And &HFF)
            MBWrRegBuf(jj + 109) += CUShort((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00)

            ' // BitParam parameters
            For ii = 0 To 7 Step 1
                MBWrRegBuf(jj + 120 + ii) = CUShort(CnfgElcPrm.BitParam(ii))
            Next

            ChckSumVal = 0

            ' // Clculate the check sum value
            For ii = 2 To 127 Step 1
                ' Because jj shifts the loop's 2..127 range, the bytes summed come from absolute
                ' registers 130..255.
                ChckSumVal = CUShort(ChckSumVal + (MBWrRegBuf(jj + ii) And &HFF) + (MBWrRegBuf(jj + ii) >> 8))
            Next

            ChckSumBuf(2) = ChckSumVal

            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgElcPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return 0

        End Try

    End Function

    '*******************************************************************************************************************************************
    ' // Engine Parameters to be read from device
    '*******************************************************************************************************************************************
    Private Function InitSetCnfgEngPrm() As Byte

        ' The engine block starts at register 256, with sixteen single-register DReg values in
        ' 258..273, 102 SReg values in 274..375 and eight bit parameters in 376..383. Returns 1
        ' when register 256 holds 0xAAAA; otherwise it returns 0 with only the mark and checksum
        ' updated.
        Try

            Dim ii As Integer, jj As Integer = 256

            Dim RetValue As Byte = 0

            ' // Engine Parameters

            ' // Block Init Mark
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(0 + jj)

            ' // Block CheckSum
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(1 + jj)

            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return RetValue
            End If

            ' // DRegParam parameters

            For ii = 0 To 15 Step 1
                ' Copied one register per value, as in the electrical block, with no 32-bit
                ' pairing.
                CnfgEngPrm.DRegParam(ii) = MBRdRegBuf(jj + 2 + ii)
            Next

            ' // SRegParam parameters
            For ii = 0 To 101 Step 1
                CnfgEngPrm.SRegParam(ii) = CInt(MBRdRegBuf(jj + 18 + ii))
            Next

            ' // BitParam parameters
            For ii = 0 To 7 Step 1
                CnfgEngPrm.BitParam(ii) = MBRdRegBuf(jj + 120 + ii)
            Next

            RetValue = 1

            Return RetValue

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An exception, such as MBRdRegBuf holding fewer than 384 registers, is reported only
            ' as 0, which lowers the parser total in GetDeviceCnfgAll.
            Return 0

        End Try

    End Function

End Class
End Namespace
