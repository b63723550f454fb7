' Converts three 128-register configuration blocks between in-memory structures and the register
' buffers. The InitSet functions copy MBRdRegBuf into CnfgSynPrm or CnfgInStr1Prm. The InitGet
' functions pack CnfgCommPrm, CnfgSynPrm or CnfgInStr1Prm into MBWrRegBuf, zero the block's
' register 1, and store a byte-sum checksum of registers 2 to 127 in ChckSumBuf. Text goes two
' bytes per register with the even-indexed byte low, and 32-bit values take two registers with the
' high word first. Each function returns 1 on success and 0 when register 0 is not &HAAAA or an
' exception is caught.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "Form Level Variables"
    ''' <summary>
    ''' Form-level state filled by InitSetCnfgSynPrm from the block at &amp;H500 and read back by
    ''' InitGetCnfgSynPrm, so edits made between the two calls reach the write buffer.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Holds the twelve strings DigIN01Str to DigIN12Str, each used at byte indices 0 to 20, moved
    ''' to and from the block at &amp;H580.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr
#End Region

#Region "Initialization Functions"

    ''' <summary>
    ''' Packs CnfgCommPrm into registers &amp;H480 to &amp;H4FF of MBWrRegBuf and records the block
    ''' checksum in ChckSumBuf(10); it returns 1 when done and 0 otherwise.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte

        Dim BaseOfs As Integer, RegCntr As Integer, ChkSum As UShort
        Dim RetnCode As Byte
        Try
            RetnCode = 0
            BaseOfs = &H480
            ' The marker and a zero checksum slot are written before the marker test, so a block
            ' without &HAAAA still puts its marker into the write buffer while the rest stays
            ' untouched.
            MBWrRegBuf(BaseOfs + 0) = CnfgCommPrm.BlockInitMark
            MBWrRegBuf(BaseOfs + 1) = 0
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgCommPrm = RetnCode
                Exit Function
            End If

            ' Each pass packs one 22-byte field per register run: EngineSiteID into registers 2 to
            ' 12, EngineSerialNo into 13 to 23 and PingAddress into 24 to 34.
            For RegCntr = 0 To 10
                ' The odd-indexed byte goes in the high half and the even one is added as the low
                ' half, e.g. bytes 0x41 at index 0 and 0x42 at index 1 give 0x4200 + 0x41 =
                ' 0x4241.
                MBWrRegBuf(BaseOfs + 2 + RegCntr) = CType((CUShort(CnfgCommPrm.EngineSiteID(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 2 + RegCntr) += CnfgCommPrm.EngineSiteID(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 13 + RegCntr) = CType((CUShort(CnfgCommPrm.EngineSerialNo(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 13 + RegCntr) += CnfgCommPrm.EngineSerialNo(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 24 + RegCntr) = CType((CUShort(CnfgCommPrm.PingAddress(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 24 + RegCntr) += CnfgCommPrm.PingAddress(2 * RegCntr + 0)
            Next

            ' Sixteen-byte fields take eight registers each: the four phone numbers in 35 to 66,
            ' the APN user name, password and name in 83 to 106, and SMSServCenterNo in 107 to
            ' 114.
            For RegCntr = 0 To 7
                MBWrRegBuf(BaseOfs + 35 + RegCntr) = CType((CUShort(CnfgCommPrm.PhoneNumber1(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 35 + RegCntr) += CnfgCommPrm.PhoneNumber1(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 43 + RegCntr) = CType((CUShort(CnfgCommPrm.PhoneNumber2(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 43 + RegCntr) += CnfgCommPrm.PhoneNumber2(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 51 + RegCntr) = CType((CUShort(CnfgCommPrm.PhoneNumber3(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 51 + RegCntr) += CnfgCommPrm.PhoneNumber3(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 59 + RegCntr) = CType((CUShort(CnfgCommPrm.PhoneNumber4(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 59 + RegCntr) += CnfgCommPrm.PhoneNumber4(2 * RegCntr + 0)

                MBWrRegBuf(BaseOfs + 83 + RegCntr) = CType((CUShort(CnfgCommPrm.APNUserName(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 83 + RegCntr) += CnfgCommPrm.APNUserName(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 91 + RegCntr) = CType((CUShort(CnfgCommPrm.APNPassword(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 91 + RegCntr) += CnfgCommPrm.APNPassword(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 99 + RegCntr) = CType((CUShort(CnfgCommPrm.APNName(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 99 + RegCntr) += CnfgCommPrm.APNName(2 * RegCntr + 0)

                MBWrRegBuf(BaseOfs + 107 + RegCntr) = CType((CUShort(CnfgCommPrm.SMSServCenterNo(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 107 + RegCntr) += CnfgCommPrm.SMSServCenterNo(2 * RegCntr + 0)
            Next

            ' DNSDomainNameExtn bytes 0 to 19 fill registers 67 to 76.
            For RegCntr = 0 To 9
                MBWrRegBuf(BaseOfs + 67 + RegCntr) = CType((CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 67 + RegCntr) += CnfgCommPrm.DNSDomainNameExtn(2 * RegCntr + 0)
            Next

            ' Byte 20 of the domain name sits alone in register 77, with its high byte zero.
            MBWrRegBuf(BaseOfs + 77) = CnfgCommPrm.DNSDomainNameExtn(20)

            ' Four-byte addresses take two registers each, from 115 to 126, with AnnunciatorIP
            ' placed earlier in registers 81 and 82.
            For RegCntr = 0 To 1
                MBWrRegBuf(BaseOfs + 115 + RegCntr) = CType((CUShort(CnfgCommPrm.NetworkIP(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 115 + RegCntr) += CnfgCommPrm.NetworkIP(2 * RegCntr + 0)

                MBWrRegBuf(BaseOfs + 117 + RegCntr) = CType((CUShort(CnfgCommPrm.GatewayIP(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 117 + RegCntr) += CnfgCommPrm.GatewayIP(2 * RegCntr + 0)

                MBWrRegBuf(BaseOfs + 119 + RegCntr) = CType((CUShort(CnfgCommPrm.SubnetMask(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 119 + RegCntr) += CnfgCommPrm.SubnetMask(2 * RegCntr + 0)

                MBWrRegBuf(BaseOfs + 121 + RegCntr) = CType((CUShort(CnfgCommPrm.UserIPNumber1(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 121 + RegCntr) += CnfgCommPrm.UserIPNumber1(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 123 + RegCntr) = CType((CUShort(CnfgCommPrm.UserIPNumber2(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 123 + RegCntr) += CnfgCommPrm.UserIPNumber2(2 * RegCntr + 0)
                MBWrRegBuf(BaseOfs + 125 + RegCntr) = CType((CUShort(CnfgCommPrm.UserIPNumber3(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 125 + RegCntr) += CnfgCommPrm.UserIPNumber3(2 * RegCntr + 0)

                MBWrRegBuf(BaseOfs + 81 + RegCntr) = CType((CUShort(CnfgCommPrm.AnnunciatorIP(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 81 + RegCntr) += CnfgCommPrm.AnnunciatorIP(2 * RegCntr + 0)
            Next

            ' DummyByte2 and DummyByte1 share the last register of the block, high and low byte.
            MBWrRegBuf(BaseOfs + 127) = CType((CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00, UShort)
            MBWrRegBuf(BaseOfs + 127) += CnfgCommPrm.DummyByte1

            ' The sum adds both bytes of each register from 2 to 127; at most 126 × 2 × 255 =
            ' 64260, so the UShort cannot overflow. A register 0x4241 adds 0x41 + 0x42 = 0x83.
            ' Registers 78 to 80 are not written here, so the sum uses whatever they already hold.
            ChkSum = 0
            For RegCntr = 2 To 127
                ChkSum += (MBWrRegBuf(BaseOfs + RegCntr) And &HFF)
                ChkSum += MBWrRegBuf(BaseOfs + RegCntr) >> 8
            Next
            ' The sum is kept in ChckSumBuf rather than in register 1, which stays 0 in the write
            ' buffer.
            ChckSumBuf(10) = ChkSum

            RetnCode = 1
            InitGetCnfgCommPrm = RetnCode

        Catch ex As Exception
            ' The message box appears only when DEBUG_MSGON is set; in every case the function
            ' returns 0.
            If (DEBUG_MSGON = True) Then
                MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgCommPrm = 0
        End Try

    End Function

    ''' <summary>
    ''' Loads CnfgSynPrm from registers &amp;H500 to &amp;H57F of MBRdRegBuf; the stored checksum is
    ''' copied but not compared with the data.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte

        Dim BaseOfs As Integer, RegCntr As Integer
        Try
            InitSetCnfgSynPrm = 0
            BaseOfs = &H500
            ' Marker and checksum are copied before the marker test, so a failed read still
            ' overwrites these two fields while the parameter arrays keep their old values.
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(BaseOfs + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(BaseOfs + 1)
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgSynPrm = 0
                Exit Function
            End If

            For RegCntr = 0 To 7
                ' Each 32-bit value joins a register pair, the first as the high word, e.g. 0x0001
                ' and 0x0002 give 65536 + 2 = 65538, filling registers 2 to 17.
                CnfgSynPrm.DRegParam(RegCntr) = MBRdRegBuf(BaseOfs + 2 + (RegCntr * 2)) * &H10000UI + MBRdRegBuf(BaseOfs + 3 + (RegCntr * 2))
            Next

            ' The 102 single-register parameters occupy registers 18 to 119.
            For RegCntr = 0 To 101
                CnfgSynPrm.SRegParam(RegCntr) = MBRdRegBuf(BaseOfs + 18 + RegCntr)
            Next

            For RegCntr = 0 To 7
                ' The last eight registers, 120 to 127, fill BitParam, so the block uses all 128
                ' registers.
                CnfgSynPrm.BitParam(RegCntr) = MBRdRegBuf(BaseOfs + 120 + RegCntr)
            Next

            InitSetCnfgSynPrm = 1

        Catch ex As Exception
            If (DEBUG_MSGON = True) Then
                MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgSynPrm = 0
        End Try

    End Function

    ''' <summary>
    ''' Writes CnfgSynPrm back into the same layout InitSetCnfgSynPrm reads, then stores the block
    ''' checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte

        Dim BaseOfs As Integer, RegCntr As Integer, ChkSum As UInt16
        Try
            InitGetCnfgSynPrm = 0
            BaseOfs = &H500
            MBWrRegBuf(BaseOfs + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(BaseOfs + 1) = 0
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgSynPrm = 0
                Exit Function
            End If

            For RegCntr = 0 To 7
                ' The 32-bit value is split high word first, e.g. 65538 gives 0x0001 in register 2
                ' + 2n and 0x0002 in register 3 + 2n.
                MBWrRegBuf(BaseOfs + 2 + (RegCntr * 2)) = CType((CnfgSynPrm.DRegParam(RegCntr) >> 16) And &HFFFFUI, UInt16)
                MBWrRegBuf(BaseOfs + 3 + (RegCntr * 2)) = CType(CnfgSynPrm.DRegParam(RegCntr) And &HFFFFUI, UInt16)
            Next

            For RegCntr = 0 To 101
                MBWrRegBuf(BaseOfs + 18 + RegCntr) = CnfgSynPrm.SRegParam(RegCntr)
            Next

            For RegCntr = 0 To 7
                MBWrRegBuf(BaseOfs + 120 + RegCntr) = CnfgSynPrm.BitParam(RegCntr)
            Next

            ' Same byte-sum rule as the communication block, again bounded by 64260, covering
            ' registers 2 to 127.
            ChkSum = 0
            For RegCntr = 2 To 127
                ChkSum += (MBWrRegBuf(BaseOfs + RegCntr) And &HFF)
                ChkSum += MBWrRegBuf(BaseOfs + RegCntr) >> 8
            Next
            ChckSumBuf(11) = ChkSum

            InitGetCnfgSynPrm = 1
        Catch ex As Exception
            If (DEBUG_MSGON = True) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgSynPrm = 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks twelve 21-byte strings from the block at &amp;H580. Each pair of strings shares 21
    ''' registers (42 bytes), so one register in every group holds the last byte of one string and
    ''' the first byte of the next.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte

        Dim BaseOfs As Integer, RegCntr As Integer
        Try
            InitSetCnfgInStr1Prm = 0
            BaseOfs = &H580
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(BaseOfs + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(BaseOfs + 1)
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgInStr1Prm = 0
                Exit Function
            End If

            ' Odd-numbered strings take bytes 0 to 19 from ten registers starting at 2, 23, 44,
            ' 65, 86 and 107, low byte to the even index.
            For RegCntr = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * RegCntr + 0) = CType(MBRdRegBuf(BaseOfs + 2 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN01Str(2 * RegCntr + 1) = CType((MBRdRegBuf(BaseOfs + 2 + RegCntr) >> 8) And &HFF, Byte)
                ' Even-numbered strings are shifted by one, taking bytes 1 to 20 from ten
                ' registers starting at 13, 34, 55, 76, 97 and 118, because their byte 0 lives in
                ' the preceding shared register.
                CnfgInStr1Prm.DigIN02Str(2 * RegCntr + 1) = CType(MBRdRegBuf(BaseOfs + 13 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN02Str(2 * RegCntr + 2) = CType((MBRdRegBuf(BaseOfs + 13 + RegCntr) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN03Str(2 * RegCntr + 0) = CType(MBRdRegBuf(BaseOfs + 23 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN03Str(2 * RegCntr + 1) = CType((MBRdRegBuf(BaseOfs + 23 + RegCntr) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN04Str(2 * RegCntr + 1) = CType(MBRdRegBuf(BaseOfs + 34 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN04Str(2 * RegCntr + 2) = CType((MBRdRegBuf(BaseOfs + 34 + RegCntr) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN05Str(2 * RegCntr + 0) = CType(MBRdRegBuf(BaseOfs + 44 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN05Str(2 * RegCntr + 1) = CType((MBRdRegBuf(BaseOfs + 44 + RegCntr) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN06Str(2 * RegCntr + 1) = CType(MBRdRegBuf(BaseOfs + 55 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN06Str(2 * RegCntr + 2) = CType((MBRdRegBuf(BaseOfs + 55 + RegCntr) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN07Str(2 * RegCntr + 0) = CType(MBRdRegBuf(BaseOfs + 65 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN07Str(2 * RegCntr + 1) = CType((MBRdRegBuf(BaseOfs + 65 + RegCntr) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN08Str(2 * RegCntr + 1) = CType(MBRdRegBuf(BaseOfs + 76 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN08Str(2 * RegCntr + 2) = CType((MBRdRegBuf(BaseOfs + 76 + RegCntr) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN09Str(2 * RegCntr + 0) = CType(MBRdRegBuf(BaseOfs + 86 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN09Str(2 * RegCntr + 1) = CType((MBRdRegBuf(BaseOfs + 86 + RegCntr) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN10Str(2 * RegCntr + 1) = CType(MBRdRegBuf(BaseOfs + 97 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN10Str(2 * RegCntr + 2) = CType((MBRdRegBuf(BaseOfs + 97 + RegCntr) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN11Str(2 * RegCntr + 0) = CType(MBRdRegBuf(BaseOfs + 107 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN11Str(2 * RegCntr + 1) = CType((MBRdRegBuf(BaseOfs + 107 + RegCntr) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN12Str(2 * RegCntr + 1) = CType(MBRdRegBuf(BaseOfs + 118 + RegCntr) And &HFF, Byte)
                CnfgInStr1Prm.DigIN12Str(2 * RegCntr + 2) = CType((MBRdRegBuf(BaseOfs + 118 + RegCntr) >> 8) And &HFF, Byte)
            Next

            ' The shared registers 12, 33, 54, 75, 96 and 117 carry byte 20 of the odd-numbered
            ' string in the low half and byte 0 of the even-numbered one in the high half, e.g.
            ' 0x4100 gives DigIN01Str(20) = 0 and DigIN02Str(0) = 0x41.
            CnfgInStr1Prm.DigIN01Str(20) = CType(MBRdRegBuf(BaseOfs + 12) And &HFF, Byte)
            CnfgInStr1Prm.DigIN02Str(0) = CType((MBRdRegBuf(BaseOfs + 12) >> 8) And &HFF, Byte)
            CnfgInStr1Prm.DigIN03Str(20) = CType(MBRdRegBuf(BaseOfs + 33) And &HFF, Byte)
            CnfgInStr1Prm.DigIN04Str(0) = CType((MBRdRegBuf(BaseOfs + 33) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN05Str(20) = CType(MBRdRegBuf(BaseOfs + 54) And &HFF, Byte)
            CnfgInStr1Prm.DigIN06Str(0) = CType((MBRdRegBuf(BaseOfs + 54) >> 8) And &HFF, Byte)
            CnfgInStr1Prm.DigIN07Str(20) = CType(MBRdRegBuf(BaseOfs + 75) And &HFF, Byte)
            CnfgInStr1Prm.DigIN08Str(0) = CType((MBRdRegBuf(BaseOfs + 75) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN09Str(20) = CType(MBRdRegBuf(BaseOfs + 96) And &HFF, Byte)
            CnfgInStr1Prm.DigIN10Str(0) = CType((MBRdRegBuf(BaseOfs + 96) >> 8) And &HFF, Byte)
            CnfgInStr1Prm.DigIN11Str(20) = CType(MBRdRegBuf(BaseOfs + 117) And &HFF, Byte)
            CnfgInStr1Prm.DigIN12Str(0) = CType((MBRdRegBuf(BaseOfs + 117) >> 8) And &HFF, Byte)

            InitSetCnfgInStr1Prm = 1

        Catch ex As Exception
            If (DEBUG_MSGON = True) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgInStr1Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Mirror of InitSetCnfgInStr1Prm: packs the twelve strings into registers &amp;H580 to
    ''' &amp;H5FF of MBWrRegBuf and stores the checksum in ChckSumBuf(12).
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte

        Dim BaseOfs As Integer, RegCntr As Integer, ChkSum As UInt16
        Try
            InitGetCnfgInStr1Prm = 0
            BaseOfs = &H580
            MBWrRegBuf(BaseOfs + 0) = CnfgInStr1Prm.BlockInitMark
            MBWrRegBuf(BaseOfs + 1) = 0
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgInStr1Prm = 0
                Exit Function
            End If

            For RegCntr = 0 To 9
                ' The low byte is assigned first and the shifted high byte added, so each register
                ' is rebuilt from both bytes and no earlier value survives.
                MBWrRegBuf(BaseOfs + 2 + RegCntr) = CType(CnfgInStr1Prm.DigIN01Str(2 * RegCntr + 0) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 2 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN01Str(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 13 + RegCntr) = CType(CnfgInStr1Prm.DigIN02Str(2 * RegCntr + 1) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 13 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN02Str(2 * RegCntr + 2)) << 8) And &HFF00, UShort)

                MBWrRegBuf(BaseOfs + 23 + RegCntr) = CType(CnfgInStr1Prm.DigIN03Str(2 * RegCntr + 0) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 23 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN03Str(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 34 + RegCntr) = CType(CnfgInStr1Prm.DigIN04Str(2 * RegCntr + 1) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 34 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN04Str(2 * RegCntr + 2)) << 8) And &HFF00, UShort)

                MBWrRegBuf(BaseOfs + 44 + RegCntr) = CType(CnfgInStr1Prm.DigIN05Str(2 * RegCntr + 0) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 44 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN05Str(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 55 + RegCntr) = CType(CnfgInStr1Prm.DigIN06Str(2 * RegCntr + 1) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 55 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN06Str(2 * RegCntr + 2)) << 8) And &HFF00, UShort)

                MBWrRegBuf(BaseOfs + 65 + RegCntr) = CType(CnfgInStr1Prm.DigIN07Str(2 * RegCntr + 0) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 65 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN07Str(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 76 + RegCntr) = CType(CnfgInStr1Prm.DigIN08Str(2 * RegCntr + 1) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 76 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN08Str(2 * RegCntr + 2)) << 8) And &HFF00, UShort)

                MBWrRegBuf(BaseOfs + 86 + RegCntr) = CType(CnfgInStr1Prm.DigIN09Str(2 * RegCntr + 0) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 86 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN09Str(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 97 + RegCntr) = CType(CnfgInStr1Prm.DigIN10Str(2 * RegCntr + 1) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 97 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN10Str(2 * RegCntr + 2)) << 8) And &HFF00, UShort)

                MBWrRegBuf(BaseOfs + 107 + RegCntr) = CType(CnfgInStr1Prm.DigIN11Str(2 * RegCntr + 0) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 107 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN11Str(2 * RegCntr + 1)) << 8) And &HFF00, UShort)
                MBWrRegBuf(BaseOfs + 118 + RegCntr) = CType(CnfgInStr1Prm.DigIN12Str(2 * RegCntr + 1) And &HFF, UShort)
                MBWrRegBuf(BaseOfs + 118 + RegCntr) += CType((CUShort(CnfgInStr1Prm.DigIN12Str(2 * RegCntr + 2)) << 8) And &HFF00, UShort)
            Next

            ' The shared registers are rebuilt from the two neighbouring strings, keeping the same
            ' byte placement that InitSetCnfgInStr1Prm expects when reading.
            MBWrRegBuf(BaseOfs + 12) = CType(CnfgInStr1Prm.DigIN01Str(20) And &HFF, UShort)
            MBWrRegBuf(BaseOfs + 12) += CType((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00, UShort)
            MBWrRegBuf(BaseOfs + 33) = CType(CnfgInStr1Prm.DigIN03Str(20) And &HFF, UShort)
            MBWrRegBuf(BaseOfs + 33) += CType((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00, UShort)

            MBWrRegBuf(BaseOfs + 54) = CType(CnfgInStr1Prm.DigIN05Str(20) And &HFF, UShort)
            MBWrRegBuf(BaseOfs + 54) += CType((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00, UShort)
            MBWrRegBuf(BaseOfs + 75) = CType(CnfgInStr1Prm.DigIN07Str(20) And &HFF, UShort)
            MBWrRegBuf(BaseOfs + 75) += CType((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00, UShort)

            MBWrRegBuf(BaseOfs + 96) = CType(CnfgInStr1Prm.DigIN09Str(20) And &HFF, UShort)
            MBWrRegBuf(BaseOfs + 96) += CType((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00, UShort)
            MBWrRegBuf(BaseOfs + 117) = CType(CnfgInStr1Prm.DigIN11Str(20) And &HFF, UShort)
            MBWrRegBuf(BaseOfs + 117) += CType((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00, UShort)

            ' Every register from 2 to 127 is written above, so this sum depends only on the
            ' twelve strings.
            ChkSum = 0
            For RegCntr = 2 To 127
                ChkSum += (MBWrRegBuf(BaseOfs + RegCntr) And &HFF)
                ChkSum += MBWrRegBuf(BaseOfs + RegCntr) >> 8
            Next
            ChckSumBuf(12) = ChkSum

            ' Reaching this line means the marker matched and every register was written without
            ' an exception.
            InitGetCnfgInStr1Prm = 1

        Catch ex As Exception
            If (DEBUG_MSGON = True) Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgInStr1Prm = 0
        End Try

    End Function

#End Region

End Class
End Namespace
