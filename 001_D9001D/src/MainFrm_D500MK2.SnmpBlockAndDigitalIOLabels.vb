' Builds the SNMP configuration block in the Modbus write buffer and sets the device-dependent
' digital and analog I/O counts, label visibility and page enabling for the main form.
' InitGetCnfgSnmpPrm packs the CnfgSnmpPrm fields into the 128-word block that starts at word 1920
' of MBWrRegBuf, and stores its byte checksum in ChckSumBuf(16). IOScdSetForDevice reads
' DeviceType and sets DigINNo, SndINNo and DigIN_Count_By_Device. The label and page routines hand
' off to the SCADA-name and page-setup routines. Apart from InitCnfgDigIO, each routine catches
' its own exceptions and shows them only when both MsgBoxFlg and MsgBoxDebugFlg are set.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.IO.File
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.AccessControl
Imports System.Data.SqlClient
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Digital input count for the current device, set by IOScdSetForDevice: 12 for DeviceType 1
    ''' and 8 for DeviceType 2.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' Label arrays that IOScdSetForDevice indexes directly. They must be filled before it runs
    ''' with DeviceType 2, or the loop throws and the remaining labels stay unchanged.
    ''' </summary>
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public CalcShdLbl() As Label
    ''' <summary>
    ''' Selects the I/O layout in IOScdSetForDevice. Only the values 1 and 2 change anything.
    ''' </summary>
    Public DeviceType As Integer

#Region "Config SNMP Parameters"
    ''' <summary>
    ''' Returns 1 when the block is packed and its checksum is stored. Returns 0 when the init mark
    ''' is not &amp;HAAAA or when an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgSnmpPrm() As Byte
        Dim ResObj As Byte
        Dim EchoFlgBol As Boolean
        Dim ChckSum As UShort
        Dim RwADD, i As Integer
        Dim ErrDesc As Exception
        Try
            ResObj = 0 ' Default Error
            ' The SNMP block is block 15 of 128-word blocks, so it starts at word 15*128 = 1920.
            RwADD = 15 * 128
            ' The mark and the zero in word 1 are written even when the mark is rejected below, so
            ' the buffer shows the block header whatever the outcome.
            MBVariable.MBWrRegBuf(RwADD + 0) = CnfgSnmpPrm.BlockInitMark
            MBVariable.MBWrRegBuf(RwADD + 1) = 0
            EchoFlgBol = False ' Echo Enbl
            If (CnfgSnmpPrm.BlockInitMark <> &HAAAA) Then
                Return (ResObj)
            End If
            ' Word 4 packs BitParam0(0) into bit 0 and BitParam0(1..2) into bits 2 and 3. Bit 1 is
            ' left clear. The values are added without a mask, so each one must be 0 or 1.
            MBVariable.MBWrRegBuf(RwADD + 4) = CnfgSnmpPrm.BitParam0(0)
            MBVariable.MBWrRegBuf(RwADD + 4) += CnfgSnmpPrm.BitParam0(1) << 2
            MBVariable.MBWrRegBuf(RwADD + 4) += CnfgSnmpPrm.BitParam0(2) << 3
            ' Word 69 packs BitParam1(0) into bit 0 and BitParam1(1..4) into bits 2 to 5. Bit 1 is
            ' left clear, and each value must again be 0 or 1.
            MBVariable.MBWrRegBuf(RwADD + 69) = CnfgSnmpPrm.BitParam1(0)
            MBVariable.MBWrRegBuf(RwADD + 69) += CnfgSnmpPrm.BitParam1(1) << 2
            MBVariable.MBWrRegBuf(RwADD + 69) += CnfgSnmpPrm.BitParam1(2) << 3
            MBVariable.MBWrRegBuf(RwADD + 69) += CnfgSnmpPrm.BitParam1(3) << 4
            MBVariable.MBWrRegBuf(RwADD + 69) += CnfgSnmpPrm.BitParam1(4) << 5
            ' Runs eight times, so each text field takes 16 bytes packed two per word, with the
            ' even byte low and the odd byte high. For example, bytes &H41 and &H42 become &H4241.
            ' Each source array must hold at least 16 entries.
            For i = 0 To (6 + 1) ' 7

                ' Text fields use words 5-60 and words 70-117, eight words each. Words 61-69 are
                ' left for the trap addresses and word 69.
                MBVariable.MBWrRegBuf(RwADD + 5 + i) = CnfgSnmpPrm.AuthPass(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 5 + i) += (CUShort(CnfgSnmpPrm.AuthPass(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 13 + i) = CnfgSnmpPrm.PrivacyPass(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 13 + i) += (CUShort(CnfgSnmpPrm.PrivacyPass(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 21 + i) = CnfgSnmpPrm.UserName(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 21 + i) += (CUShort(CnfgSnmpPrm.UserName(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 29 + i) = CnfgSnmpPrm.ContextName(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 29 + i) += (CUShort(CnfgSnmpPrm.ContextName(2 * i + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(RwADD + 37 + i) = CnfgSnmpPrm.CommunityPass(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 37 + i) += (CUShort(CnfgSnmpPrm.CommunityPass(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 45 + i) = CnfgSnmpPrm.CommunityWritePass(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 45 + i) += (CUShort(CnfgSnmpPrm.CommunityWritePass(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 53 + i) = CnfgSnmpPrm.CommunityTrapPass(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 53 + i) += (CUShort(CnfgSnmpPrm.CommunityTrapPass(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 70 + i) = CnfgSnmpPrm.SystemName(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 70 + i) += (CUShort(CnfgSnmpPrm.SystemName(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 78 + i) = CnfgSnmpPrm.SystemDescription(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 78 + i) += (CUShort(CnfgSnmpPrm.SystemDescription(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 86 + i) = CnfgSnmpPrm.SystemContact(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 86 + i) += (CUShort(CnfgSnmpPrm.SystemContact(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 94 + i) = CnfgSnmpPrm.SystemContact1(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 94 + i) += (CUShort(CnfgSnmpPrm.SystemContact1(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 102 + i) = CnfgSnmpPrm.SystemLocation(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 102 + i) += (CUShort(CnfgSnmpPrm.SystemLocation(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 110 + i) = CnfgSnmpPrm.SystemLocation1(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 110 + i) += (CUShort(CnfgSnmpPrm.SystemLocation1(2 * i + 1)) << 8) And &HFF00

            Next
            ' Each trap destination address is four bytes in two words. Destinations 1 to 4 fill
            ' words 61-62, 63-64, 65-66 and 67-68.
            For i = 0 To 1 ' 1
                MBVariable.MBWrRegBuf(RwADD + 61 + i) = CnfgSnmpPrm.TrapDestIP1(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 61 + i) += (CUShort(CnfgSnmpPrm.TrapDestIP1(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 63 + i) = CnfgSnmpPrm.TrapDestIP2(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 63 + i) += (CUShort(CnfgSnmpPrm.TrapDestIP2(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 65 + i) = CnfgSnmpPrm.TrapDestIP3(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 65 + i) += (CUShort(CnfgSnmpPrm.TrapDestIP3(2 * i + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RwADD + 67 + i) = CnfgSnmpPrm.TrapDestIP4(2 * i) And &HFF
                MBVariable.MBWrRegBuf(RwADD + 67 + i) += (CUShort(CnfgSnmpPrm.TrapDestIP4(2 * i + 1)) << 8) And &HFF00
            Next

            ' Sums the low and high bytes of words 2 to 127. The mark and word 1 are left out, but
            ' words 2, 3 and 118-127 count with whatever the buffer already holds. The largest
            ' possible sum is 126*510 = 64260, so the UShort cannot overflow.
            ChckSum = 0
            For i = 2 To 127
                ChckSum += (MBVariable.MBWrRegBuf(RwADD + i) And &HFF) + (MBVariable.MBWrRegBuf(RwADD + i) >> 8)
            Next
            ' Slot 16 of ChckSumBuf holds this block's checksum.
            ChckSumBuf(16) = ChckSum
            ResObj = 1
            Return (ResObj)
        Catch excp As Exception
            ErrDesc = excp
            EchoFlgBol = False
            If (EchoFlgBol = True) Then
                MsgBox("InitGetCnfgSnmpPrm() : ---> " & ErrDesc.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
#End Region
    Public DigIN_Count_By_Device As Int16


    ''' <summary>
    ''' The lblslct argument is ignored. Digital input labels come from InitDigitalInputScadaNames.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()
        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox("SetDigINLbl : ---> excp: " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' The lblslct argument is ignored. Digital output labels come from
    ''' InitDigitalOutputScadaNames.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()
        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox("SetDigOUTLbl() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Public Sub CrtDigINLbl()
        Try
        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox("CrtDigINLbl() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Public Sub CrtDigOUTLbl()
        Try

        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox("CrtDigOUTLbl() : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' For DeviceType 2, the four extra analog input rows (indices 4-7), calculation labels 73-76
    ''' and the IN5-IN8 number labels are made visible. DeviceType 1 leaves their visibility as it
    ''' is. Any other type changes nothing.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Try

            Select Case (DeviceType)
                Case 1
                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 44
                Case 2
                    DigINNo = 8
                    SndINNo = 4
                    DigIN_Count_By_Device = 40
                    Dim i As Integer
                    For i = 0 To 3
                        AnINFncShdLbl(4 + i).Visible = True
                        AnINScndValShdLbl(4 + i).Visible = True
                        CalcShdLbl(73 + i).Visible = True
                    Next
                    Lbl_AnIN_No_IN5.Visible = True
                    Lbl_AnIN_No_IN6.Visible = True
                    Lbl_AnIN_No_IN7.Visible = True
                    Lbl_AnIN_No_IN8.Visible = True
            End Select

        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox(" IOScdSetForDevice()  : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Switches the Std2 and Ext1 to Ext4 digital input configuration tables on or off together.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts

        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox(" DigINPageEnblForDevice()  : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Switches the Ext1, Ext2 and LED digital output configuration tables on or off together.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts

        Catch excp As Exception
            If (MsgBoxFlg And MsgBoxDebugFlg) Then
                MsgBox(" DigOUTPageEnblForDevice()  : ---> " & excp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets up every digital I/O and Snd configuration page in a fixed order. Nothing here catches
    ''' errors, so an exception in one page setup skips the pages after it and passes to the caller.
    ''' </summary>
    Private Sub InitCnfgDigIO()
        Call SetPageStdInConfig() ' Init Config Std Input page
        Call SetPageExtInConfig() ' Init Config Ext Input page
        Call SetPageStdOutConfig() ' Init Config Std Output page
        Call SetPageExtOutConfig() ' Init Config Ext Output page
        Call SetPageLedOutConfig() ' Init Config Led Output page
        Call SetPageSnd1Config() ' Init Config Snd Set 1 page
        Call SetPageSnd2Config() ' Init Config Snd Set 2 page
        Call SetPageSnd3Config() ' Init Config Snd Set 3 page
        Call SetPageSnd4Config() ' Init Config Snd Set 4 page
        Call SetPageSnd5Config() ' Init Config Snd Set 5 page
        Call SetPageSnd6Config() ' Init Config Snd Set 6 page
        Call SetPageSnd7Config() ' Init Config Snd Set 7 page
        Call SetPageSnd8Config() ' Init Config Snd Set 8 page
    End Sub


End Class
End Namespace
