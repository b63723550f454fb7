' Converts three 128-register configuration blocks between the form's structure fields and its
' register buffers: the block at 1152 is packed from CnfgCommPrm, and the blocks at 1280 and 1408
' go both ways with CnfgSynPrm and CnfgInStr1Prm. Each block keeps register 0 for the &HAAAA
' marker, register 1 for a checksum and registers 2 to 127 for payload, so the start numbers are
' 128 apart. The InitGet methods pack a structure into MBWrRegBuf and store a byte-sum checksum in
' ChckSumBuf slots 10, 11 and 12. The InitSet methods unpack MBRdRegBuf into a structure. Each
' returns 1 on success and 0 on a bad marker or an exception, and shows a message box for an
' exception only while InitReadingSts is True.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits Form

#Region "Decleration --> "

    ''' <summary>
    ''' Sync parameter block shared by two methods: InitSetCnfgSynPrm fills it from the read buffer,
    ''' and InitGetCnfgSynPrm packs it into the write buffer at register 1280.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Input label block holding the twelve DigIN strings, filled by InitSetCnfgInStr1Prm and
    ''' packed by InitGetCnfgInStr1Prm at register 1408.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr

#End Region

#Region "Function/Sub --> "

    ' InitGetCnfgCommPrm Function ......... Added on 07-04-2012
    ' This function takes from the GUI

    Private Function InitGetCnfgCommPrm() As Byte

        ' Packs CnfgCommPrm into write registers 1152 to 1279, two bytes per register with the
        ' even-index byte low and the odd-index byte high, then records the block checksum.
        ' Returns 1 when done, and 0 when the marker is not &HAAAA or any step throws.
        Try
            Dim ReturnByte As Byte

            ReturnByte = 0

            Dim StartRegNo As Integer   '' Temp. variable
            StartRegNo = 1152

            ' -------------------------------------------------
            MBWrRegBuf(StartRegNo + 0) = CnfgCommPrm.BlockInitMark
            ' Register 1 is cleared rather than given the checksum, which goes to ChckSumBuf(10)
            ' instead. Both registers are written before the marker test, so an invalid marker
            ' still lands in the buffer.
            MBWrRegBuf(StartRegNo + 1) = 0

            ' -------------------------------------------------
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                ' INVALID BLOCK
                Return ReturnByte
            End If

            ' -------------------------------------------------
            For z As Integer = 0 To 10 Step 1
                ' Eleven registers (bytes 0 to 21) per field: site ID at 2-12, serial number at
                ' 13-23 and ping address at 24-34. For example, bytes &H41 and &H42 at indexes 0
                ' and 1 give the register value &H4241.
                MBWrRegBuf(StartRegNo + 2 + z) = CUShort(CnfgCommPrm.EngineSiteID(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 2 + z) += CnfgCommPrm.EngineSiteID(2 * z)

                MBWrRegBuf(StartRegNo + 13 + z) = CUShort(CnfgCommPrm.EngineSerialNo(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 13 + z) += CnfgCommPrm.EngineSerialNo(2 * z)

                MBWrRegBuf(StartRegNo + 24 + z) = CUShort(CnfgCommPrm.PingAddress(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 24 + z) += CnfgCommPrm.PingAddress(2 * z)
            Next

            ' -------------------------------------------------
            For z As Integer = 0 To 7 Step 1
                ' Eight registers (16 bytes) per field. The four phone numbers fill 35-66 in
                ' order. The APN user name, password, APN name and SMS centre number fill 83-114,
                ' leaving 67-82 for the DNS field below.
                MBWrRegBuf(StartRegNo + 35 + z) = CUShort(CnfgCommPrm.PhoneNumber1(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 35 + z) += CnfgCommPrm.PhoneNumber1(2 * z)

                MBWrRegBuf(StartRegNo + 43 + z) = CUShort(CnfgCommPrm.PhoneNumber2(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 43 + z) += CnfgCommPrm.PhoneNumber2(2 * z)

                MBWrRegBuf(StartRegNo + 51 + z) = CUShort(CnfgCommPrm.PhoneNumber3(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 51 + z) += CnfgCommPrm.PhoneNumber3(2 * z)

                MBWrRegBuf(StartRegNo + 59 + z) = CUShort(CnfgCommPrm.PhoneNumber4(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 59 + z) += CnfgCommPrm.PhoneNumber4(2 * z)

                MBWrRegBuf(StartRegNo + 83 + z) = CUShort(CnfgCommPrm.APNUserName(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 83 + z) += CnfgCommPrm.APNUserName(2 * z)

                MBWrRegBuf(StartRegNo + 91 + z) = CUShort(CnfgCommPrm.APNPassword(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 91 + z) += CnfgCommPrm.APNPassword(2 * z)

                MBWrRegBuf(StartRegNo + 99 + z) = CUShort(CnfgCommPrm.APNName(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 99 + z) += CnfgCommPrm.APNName(2 * z)

                MBWrRegBuf(StartRegNo + 107 + z) = CUShort(CnfgCommPrm.SMSServCenterNo(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 107 + z) += CnfgCommPrm.SMSServCenterNo(2 * z)
            Next

            ' -------------------------------------------------
            For z As Integer = 0 To 9 Step 1
                ' DNS extension bytes 0 to 19 go into registers 67-76. Byte 20 has no partner, so
                ' it goes alone into register 77 with a zero high byte.
                MBWrRegBuf(StartRegNo + 67 + z) = CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 67 + z) += CnfgCommPrm.DNSDomainNameExtn(2 * z)
            Next
            MBWrRegBuf(StartRegNo + 77) = CnfgCommPrm.DNSDomainNameExtn(2 * 10)

            ' -------------------------------------------------
            For z As Integer = 0 To 1 Step 1
                ' Two registers (4 bytes) each for the network, gateway, subnet and three user IP
                ' fields, covering registers 115 to 126. For example, bytes 192, 168, 1, 10 at
                ' indexes 0-3 become &HA8C0 and &H0A01.
                MBWrRegBuf(StartRegNo + 115 + z) = CUShort(CnfgCommPrm.NetworkIP(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 115 + z) += CnfgCommPrm.NetworkIP(2 * z)

                MBWrRegBuf(StartRegNo + 117 + z) = CUShort(CnfgCommPrm.GatewayIP(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 117 + z) += CnfgCommPrm.GatewayIP(2 * z)

                MBWrRegBuf(StartRegNo + 119 + z) = CUShort(CnfgCommPrm.SubnetMask(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 119 + z) += CnfgCommPrm.SubnetMask(2 * z)

                MBWrRegBuf(StartRegNo + 121 + z) = CUShort(CnfgCommPrm.UserIPNumber1(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 121 + z) += CnfgCommPrm.UserIPNumber1(2 * z)

                MBWrRegBuf(StartRegNo + 123 + z) = CUShort(CnfgCommPrm.UserIPNumber2(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 123 + z) += CnfgCommPrm.UserIPNumber2(2 * z)

                MBWrRegBuf(StartRegNo + 125 + z) = CUShort(CnfgCommPrm.UserIPNumber3(2 * z + 1)) << 8 And &HFF00
                MBWrRegBuf(StartRegNo + 125 + z) += CnfgCommPrm.UserIPNumber3(2 * z)
            Next

            ' The last payload register, 127, takes DummyByte2 in the high byte and DummyByte1 in
            ' the low byte.
            MBWrRegBuf(StartRegNo + 127) = CUShort(CnfgCommPrm.DummyByte2) << 8 And &HFF00
            MBWrRegBuf(StartRegNo + 127) += CnfgCommPrm.DummyByte1

            ' -------------------------------------------------
            Dim Temp_ChksumValue_ui As UInt16
            ' ****** Calculate Checksum Value (16 bits value) ******
            Temp_ChksumValue_ui = 0
            ' Adds the low and high byte of each payload register 2 to 127 into a 16-bit total.
            ' Registers 78 to 82 are not written above, so whatever they already hold is part of
            ' the sum. With 126 registers of 16-bit values, the largest total is 126 × 2 × 255 =
            ' 64260, which fits in UInt16, so the checked additions cannot overflow.
            For z As Integer = 2 To 128 - 1 Step 1
                Temp_ChksumValue_ui += (MBWrRegBuf(StartRegNo + z) And &HFF)
                Temp_ChksumValue_ui += (MBWrRegBuf(StartRegNo + z) >> 8)
            Next

            ' Slot 10 of ChckSumBuf is this communication block's checksum; the sync and input
            ' label blocks below use slots 11 and 12.
            ChckSumBuf(10) = Temp_ChksumValue_ui

            ' -------------------------------------------------
            ReturnByte = 1
            InitGetCnfgCommPrm = ReturnByte

        Catch ex As Exception
            ' -------------------------------------------------
            If (InitReadingSts = True) Then
                MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try

    End Function

    ' InitSetCnfgSynPrm Function ......... Added on 08-04-2012
    ' This function gives to the GUI

    Private Function InitSetCnfgSynPrm() As Byte

        ' Copies the sync block at read registers 1280 to 1407 into CnfgSynPrm. Returns 1 on
        ' success and 0 on a bad marker or an exception.
        Try
            Dim ReturnByte As Byte

            ReturnByte = 0

            ' ======================================================================================================
            Dim StartRegNo As Integer   '' Temp. variable

            StartRegNo = 1280

            CnfgSynPrm.BlockInitMark = MBRdRegBuf(StartRegNo + 0)
            ' Marker and checksum are stored before the marker test. On an invalid block,
            ' CnfgSynPrm therefore holds the new marker but keeps its previous parameter values.
            ' The checksum is kept as read, and this method does not compare it with the payload.
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(StartRegNo + 1)

            ' -------------------------------------------------
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                ' INVALID BLOCK
                Return ReturnByte
            End If

            ' -------------------------------------------------
            For z As Integer = 0 To 7 Step 1
                ' Eight 32-bit values in registers 2-17, high word first. For example, registers
                ' holding 1 and 2 give 1 × 65536 + 2 = 65538.
                CnfgSynPrm.DRegParam(z) = MBRdRegBuf(StartRegNo + 2 + z * 2) * 65536 + MBRdRegBuf(StartRegNo + 3 + z * 2)
            Next

            ' -------------------------------------------------
            For z As Integer = 0 To 101 Step 1
                ' 102 single-register values fill registers 18-119.
                CnfgSynPrm.SRegParam(z) = MBRdRegBuf(StartRegNo + 18 + z)
            Next

            ' -------------------------------------------------
            For z As Integer = 0 To 7 Step 1
                ' Eight BitParam registers at 120-127, so the payload ends exactly at the block's
                ' last register.
                CnfgSynPrm.BitParam(z) = MBRdRegBuf(StartRegNo + 120 + z)
            Next

            ReturnByte = 1
            InitSetCnfgSynPrm = ReturnByte

        Catch ex As Exception
            ' -------------------------------------------------
            If (InitReadingSts = True) Then
                MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try

    End Function

    ' InitGetCnfgSynPrm Function ......... Added on 08-04-2012
    ' This function takes from the GUI

    Private Function InitGetCnfgSynPrm() As Byte

        ' Inverse of InitSetCnfgSynPrm: writes CnfgSynPrm to write registers 1280 to 1407 in the
        ' same layout and records the checksum in ChckSumBuf(11).
        Try
            Dim ReturnByte As Byte

            ReturnByte = 0

            Dim StartRegNo As Integer   '' Temp. variable
            StartRegNo = 1280

            ' -------------------------------------------------
            MBWrRegBuf(StartRegNo + 0) = CnfgSynPrm.BlockInitMark
            ' As with the communication block, the marker and a zero checksum register are written
            ' before the marker test.
            MBWrRegBuf(StartRegNo + 1) = 0

            ' -------------------------------------------------
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                ' INVALID BLOCK
                Return ReturnByte
            End If

            ' -------------------------------------------------
            For z As Integer = 0 To 7 Step 1
                ' Splits each 32-bit value into its high word, then its low word. So 65538 becomes
                ' registers holding 1 and 2, matching how InitSetCnfgSynPrm rebuilds it.
                MBWrRegBuf(StartRegNo + 2 + z * 2) = (CnfgSynPrm.DRegParam(z) >> 16) And &HFFFF
                MBWrRegBuf(StartRegNo + 3 + z * 2) = (CnfgSynPrm.DRegParam(z)) And &HFFFF
            Next

            ' -------------------------------------------------
            For z As Integer = 0 To 101 Step 1
                MBWrRegBuf(StartRegNo + 18 + z) = CnfgSynPrm.SRegParam(z)
            Next

            ' -------------------------------------------------
            For z As Integer = 0 To 7 Step 1
                MBWrRegBuf(StartRegNo + 120 + z) = CnfgSynPrm.BitParam(z)
            Next

            ' -------------------------------------------------
            Dim Temp_ChksumValue_ui As UInt16
            ' ****** Calculate Checksum Value (16 bits value) ******
            Temp_ChksumValue_ui = 0
            ' Same byte sum over registers 2 to 127. Every payload register is written just above,
            ' so the result depends only on CnfgSynPrm.
            For z As Integer = 2 To 128 - 1 Step 1
                Temp_ChksumValue_ui += (MBWrRegBuf(StartRegNo + z) And &HFF)
                Temp_ChksumValue_ui += (MBWrRegBuf(StartRegNo + z) >> 8)
            Next

            ChckSumBuf(11) = Temp_ChksumValue_ui

            ' -------------------------------------------------
            ReturnByte = 1
            InitGetCnfgSynPrm = ReturnByte

        Catch ex As Exception
            ' -------------------------------------------------
            If (InitReadingSts = True) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try

    End Function

    ' InitSetCnfgInStr1Prm Function ......... Added on 09-04-2012
    ' This function gives to the GUI

    Private Function InitSetCnfgInStr1Prm() As Byte

        ' Unpacks twelve label strings from read registers 1408 to 1535 into CnfgInStr1Prm. The
        ' strings lie end to end as one byte stream, using bytes 0 to 20 of each, two bytes per
        ' register with the earlier byte low. Odd-numbered strings start on a register boundary.
        ' Even-numbered strings start in the high byte of a register shared with the string
        ' before.
        Try
            Dim ReturnByte As Byte

            ReturnByte = 0

            ' ======================================================================================================
            Dim StartRegNo As Integer   '' Temp. variable

            StartRegNo = 1408

            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(StartRegNo + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(StartRegNo + 1)

            ' -------------------------------------------------
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                ' INVALID BLOCK
                Return ReturnByte
            End If

            ' -------------------------------------------------
            For z As Integer = 0 To 9 Step 1
                ' Each pass handles one register of every string. For DigIN01, register 2+z gives
                ' bytes 2z and 2z+1. For DigIN02, register 13+z gives bytes 2z+1 and 2z+2, one
                ' byte ahead because its byte 0 sits in register 12. At z = 0 that is DigIN01
                ' bytes 0 and 1 from register 2, and DigIN02 bytes 1 and 2 from register 13.
                CnfgInStr1Prm.DigIN01Str(2 * z) = MBRdRegBuf(StartRegNo + 2 + z) And &HFF
                CnfgInStr1Prm.DigIN01Str(2 * z + 1) = (MBRdRegBuf(StartRegNo + 2 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN02Str(2 * z + 1) = MBRdRegBuf(StartRegNo + 13 + z) And &HFF
                CnfgInStr1Prm.DigIN02Str(2 * z + 2) = (MBRdRegBuf(StartRegNo + 13 + z) >> 8) And &HFF

                ' Each pair of strings takes 21 registers: DigIN01/02 at 2-22, 03/04 at 23-43,
                ' 05/06 at 44-64, 07/08 at 65-85, 09/10 at 86-106 and 11/12 at 107-127. Together
                ' the twelve fill payload registers 2 to 127 exactly.
                CnfgInStr1Prm.DigIN03Str(2 * z) = MBRdRegBuf(StartRegNo + 23 + z) And &HFF
                CnfgInStr1Prm.DigIN03Str(2 * z + 1) = (MBRdRegBuf(StartRegNo + 23 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN04Str(2 * z + 1) = MBRdRegBuf(StartRegNo + 34 + z) And &HFF
                CnfgInStr1Prm.DigIN04Str(2 * z + 2) = (MBRdRegBuf(StartRegNo + 34 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN05Str(2 * z) = MBRdRegBuf(StartRegNo + 44 + z) And &HFF
                CnfgInStr1Prm.DigIN05Str(2 * z + 1) = (MBRdRegBuf(StartRegNo + 44 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN06Str(2 * z + 1) = MBRdRegBuf(StartRegNo + 55 + z) And &HFF
                CnfgInStr1Prm.DigIN06Str(2 * z + 2) = (MBRdRegBuf(StartRegNo + 55 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN07Str(2 * z) = MBRdRegBuf(StartRegNo + 65 + z) And &HFF
                CnfgInStr1Prm.DigIN07Str(2 * z + 1) = (MBRdRegBuf(StartRegNo + 65 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN08Str(2 * z + 1) = MBRdRegBuf(StartRegNo + 76 + z) And &HFF
                CnfgInStr1Prm.DigIN08Str(2 * z + 2) = (MBRdRegBuf(StartRegNo + 76 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN09Str(2 * z) = MBRdRegBuf(StartRegNo + 86 + z) And &HFF
                CnfgInStr1Prm.DigIN09Str(2 * z + 1) = (MBRdRegBuf(StartRegNo + 86 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN10Str(2 * z + 1) = MBRdRegBuf(StartRegNo + 97 + z) And &HFF
                CnfgInStr1Prm.DigIN10Str(2 * z + 2) = (MBRdRegBuf(StartRegNo + 97 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN11Str(2 * z) = MBRdRegBuf(StartRegNo + 107 + z) And &HFF
                CnfgInStr1Prm.DigIN11Str(2 * z + 1) = (MBRdRegBuf(StartRegNo + 107 + z) >> 8) And &HFF

                CnfgInStr1Prm.DigIN12Str(2 * z + 1) = MBRdRegBuf(StartRegNo + 118 + z) And &HFF
                CnfgInStr1Prm.DigIN12Str(2 * z + 2) = (MBRdRegBuf(StartRegNo + 118 + z) >> 8) And &HFF
            Next

            ' The shared registers 12, 33, 54, 75, 96 and 117 hold the odd string's last byte
            ' (index 20) in the low byte and the even string's first byte (index 0) in the high
            ' byte.
            CnfgInStr1Prm.DigIN01Str(2 * 10) = MBRdRegBuf(StartRegNo + 12) And &HFF
            CnfgInStr1Prm.DigIN02Str(0) = (MBRdRegBuf(StartRegNo + 12) >> 8) And &HFF

            CnfgInStr1Prm.DigIN03Str(2 * 10) = MBRdRegBuf(StartRegNo + 33) And &HFF
            CnfgInStr1Prm.DigIN04Str(0) = (MBRdRegBuf(StartRegNo + 33) >> 8) And &HFF

            CnfgInStr1Prm.DigIN05Str(2 * 10) = MBRdRegBuf(StartRegNo + 54) And &HFF
            CnfgInStr1Prm.DigIN06Str(0) = (MBRdRegBuf(StartRegNo + 54) >> 8) And &HFF

            CnfgInStr1Prm.DigIN07Str(2 * 10) = MBRdRegBuf(StartRegNo + 75) And &HFF
            CnfgInStr1Prm.DigIN08Str(0) = (MBRdRegBuf(StartRegNo + 75) >> 8) And &HFF

            CnfgInStr1Prm.DigIN09Str(2 * 10) = MBRdRegBuf(StartRegNo + 96) And &HFF
            CnfgInStr1Prm.DigIN10Str(0) = (MBRdRegBuf(StartRegNo + 96) >> 8) And &HFF

            CnfgInStr1Prm.DigIN11Str(2 * 10) = MBRdRegBuf(StartRegNo + 117) And &HFF
            CnfgInStr1Prm.DigIN12Str(0) = (MBRdRegBuf(StartRegNo + 117) >> 8) And &HFF


            ' Unlike the sync block, the stored checksum is not used here either; success only
            ' means the marker matched and nothing threw.
            ReturnByte = 1
            InitSetCnfgInStr1Prm = ReturnByte

        Catch ex As Exception
            ' -------------------------------------------------
            If (InitReadingSts = True) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try

    End Function

    ' InitGetCnfgInStr1Prm Function ......... Added on 09-04-2012
    ' This function takes from the GUI

    Private Function InitGetCnfgInStr1Prm() As Byte

        ' Inverse of InitSetCnfgInStr1Prm: packs the twelve strings into write registers 1408 to
        ' 1535 with the same shared-register layout, and records the checksum in ChckSumBuf(12).
        Try
            Dim ReturnByte As Byte

            ReturnByte = 0

            Dim StartRegNo As Integer   '' Temp. variable
            StartRegNo = 1408

            ' -------------------------------------------------
            MBWrRegBuf(StartRegNo + 0) = CnfgInStr1Prm.BlockInitMark
            MBWrRegBuf(StartRegNo + 1) = 0

            ' -------------------------------------------------
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                ' INVALID BLOCK
                Return ReturnByte
            End If

            ' -------------------------------------------------
            For z As Integer = 0 To 9 Step 1
                ' The low byte is masked with &HFF and the high byte is shifted and masked with
                ' &HFF00, so each register takes exactly one byte from each position. The index
                ' offsets must match those in InitSetCnfgInStr1Prm, or the strings shift by one
                ' byte on the round trip.
                MBWrRegBuf(StartRegNo + 2 + z) = CnfgInStr1Prm.DigIN01Str(2 * z) And &HFF
                MBWrRegBuf(StartRegNo + 2 + z) += CUShort(CnfgInStr1Prm.DigIN01Str(2 * z + 1)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 13 + z) = CnfgInStr1Prm.DigIN02Str(2 * z + 1) And &HFF
                MBWrRegBuf(StartRegNo + 13 + z) += CUShort(CnfgInStr1Prm.DigIN02Str(2 * z + 2)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 23 + z) = CnfgInStr1Prm.DigIN03Str(2 * z) And &HFF
                MBWrRegBuf(StartRegNo + 23 + z) += CUShort(CnfgInStr1Prm.DigIN03Str(2 * z + 1)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 34 + z) = CnfgInStr1Prm.DigIN04Str(2 * z + 1) And &HFF
                MBWrRegBuf(StartRegNo + 34 + z) += CUShort(CnfgInStr1Prm.DigIN04Str(2 * z + 2)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 44 + z) = CnfgInStr1Prm.DigIN05Str(2 * z) And &HFF
                MBWrRegBuf(StartRegNo + 44 + z) += CUShort(CnfgInStr1Prm.DigIN05Str(2 * z + 1)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 55 + z) = CnfgInStr1Prm.DigIN06Str(2 * z + 1) And &HFF
                MBWrRegBuf(StartRegNo + 55 + z) += CUShort(CnfgInStr1Prm.DigIN06Str(2 * z + 2)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 65 + z) = CnfgInStr1Prm.DigIN07Str(2 * z) And &HFF
                MBWrRegBuf(StartRegNo + 65 + z) += CUShort(CnfgInStr1Prm.DigIN07Str(2 * z + 1)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 76 + z) = CnfgInStr1Prm.DigIN08Str(2 * z + 1) And &HFF
                MBWrRegBuf(StartRegNo + 76 + z) += CUShort(CnfgInStr1Prm.DigIN08Str(2 * z + 2)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 86 + z) = CnfgInStr1Prm.DigIN09Str(2 * z) And &HFF
                MBWrRegBuf(StartRegNo + 86 + z) += CUShort(CnfgInStr1Prm.DigIN09Str(2 * z + 1)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 97 + z) = CnfgInStr1Prm.DigIN10Str(2 * z + 1) And &HFF
                MBWrRegBuf(StartRegNo + 97 + z) += CUShort(CnfgInStr1Prm.DigIN10Str(2 * z + 2)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 107 + z) = CnfgInStr1Prm.DigIN11Str(2 * z) And &HFF
                MBWrRegBuf(StartRegNo + 107 + z) += CUShort(CnfgInStr1Prm.DigIN11Str(2 * z + 1)) << 8 And &HFF00

                MBWrRegBuf(StartRegNo + 118 + z) = CnfgInStr1Prm.DigIN12Str(2 * z + 1) And &HFF
                MBWrRegBuf(StartRegNo + 118 + z) += CUShort(CnfgInStr1Prm.DigIN12Str(2 * z + 2)) << 8 And &HFF00
            Next

            ' The loop writes none of the shared registers 12, 33, 54, 75, 96 or 117, so filling
            ' them afterwards overwrites nothing.
            MBWrRegBuf(StartRegNo + 12) = CnfgInStr1Prm.DigIN01Str(2 * 10) And &HFF
            MBWrRegBuf(StartRegNo + 12) += CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8 And &HFF00

            MBWrRegBuf(StartRegNo + 33) = CnfgInStr1Prm.DigIN03Str(2 * 10) And &HFF
            MBWrRegBuf(StartRegNo + 33) += CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8 And &HFF00

            MBWrRegBuf(StartRegNo + 54) = CnfgInStr1Prm.DigIN05Str(2 * 10) And &HFF
            MBWrRegBuf(StartRegNo + 54) += CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8 And &HFF00

            MBWrRegBuf(StartRegNo + 75) = CnfgInStr1Prm.DigIN07Str(2 * 10) And &HFF
            MBWrRegBuf(StartRegNo + 75) += CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8 And &HFF00

            MBWrRegBuf(StartRegNo + 96) = CnfgInStr1Prm.DigIN09Str(2 * 10) And &HFF
            MBWrRegBuf(StartRegNo + 96) += CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8 And &HFF00

            MBWrRegBuf(StartRegNo + 117) = CnfgInStr1Prm.DigIN11Str(2 * 10) And &HFF
            MBWrRegBuf(StartRegNo + 117) += CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8 And &HFF00

            ' -------------------------------------------------
            Dim Temp_ChksumValue_ui As UInt16
            ' ****** Calculate Checksum Value (16 bits value) ******
            Temp_ChksumValue_ui = 0
            ' All 126 payload registers are written above, so the sum covers only label bytes. For
            ' example, a single byte &H41 with all other bytes zero gives 65.
            For z As Integer = 2 To 128 - 1 Step 1
                Temp_ChksumValue_ui += (MBWrRegBuf(StartRegNo + z) And &HFF)
                Temp_ChksumValue_ui += (MBWrRegBuf(StartRegNo + z) >> 8)
            Next

            ' Slot 12 of ChckSumBuf holds the input label block's checksum.
            ChckSumBuf(12) = Temp_ChksumValue_ui

            ' -------------------------------------------------
            ReturnByte = 1
            InitGetCnfgInStr1Prm = ReturnByte

        Catch ex As Exception
            ' -------------------------------------------------
            If (InitReadingSts = True) Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try

    End Function

#End Region

End Class
End Namespace
