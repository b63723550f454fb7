' Copies three configuration blocks between in-memory structures and 16-bit register buffers, one
' 128-register block each: communication settings at 1152, a parameter set at 1280 and input
' strings at 1408. The InitSet functions read from MBVariable.MBRdRegBuf into a structure. The
' InitGet functions write a structure into MBVariable.MBWrRegBuf and keep a byte-sum checksum of
' the block in ChckSumBuf slots 10, 11 and 12. Byte strings are packed two per register, with the
' lower index in the low byte. Each block's first register must hold &HAAAA, or the function stops
' early and returns 0. Success returns 1, and any exception returns 0, with a message box only
' when DEBUG_ENBL is set.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Management
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameter block held at registers 1280 to 1407; InitSetCnfgSynPrm fills it and
    ''' InitGetCnfgSynPrm writes it back.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Input-string block held at registers 1408 to 1535, made of twelve 21-byte strings;
    ''' InitSetCnfgInStr1Prm fills it and InitGetCnfgInStr1Prm writes it back.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr

    ''' <summary>
    ''' Packs CnfgCommPrm into write registers 1152 to 1279 and records its checksum in
    ''' ChckSumBuf(10). Returns 1 on success, and 0 when the block mark is not &amp;HAAAA or an
    ''' exception occurs.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte

        Try
            Dim RtnSts As Byte = 0
            Dim StrtAdds As Integer = 1152
            Dim ctr As Integer
            Dim ChkSum As UShort

            ' The mark and a zero checksum word are written before the mark is checked, so a
            ' rejected block still reaches the write buffer as its mark plus a zero word.
            MBVariable.MBWrRegBuf(StrtAdds + 0) = CnfgCommPrm.BlockInitMark
            MBVariable.MBWrRegBuf(StrtAdds + 1) = 0
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                Return RtnSts
            End If

            ' Each register is built from the odd-index byte shifted into the high byte, plus the
            ' even-index byte as the low byte; bytes &H41 at index 0 and &H42 at index 1 give
            ' &H4241. This loop packs 22 bytes each of three fields into offsets 2-12, 13-23 and
            ' 24-34.
            For ctr = 0 To 10
                MBVariable.MBWrRegBuf(StrtAdds + 2 + ctr) = CUShort((CUShort(CnfgCommPrm.EngineSiteID(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 2 + ctr) += CnfgCommPrm.EngineSiteID(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 13 + ctr) = CUShort((CUShort(CnfgCommPrm.EngineSerialNo(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 13 + ctr) += CnfgCommPrm.EngineSerialNo(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 24 + ctr) = CUShort((CUShort(CnfgCommPrm.PingAddress(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 24 + ctr) += CnfgCommPrm.PingAddress(2 * ctr)
            Next

            ' Eight registers (16 bytes) per field. The offsets jump from 66 to 83 because 67-82
            ' belong to the domain-name field packed below, so changing these offsets means moving
            ' that field as well.
            For ctr = 0 To 7
                MBVariable.MBWrRegBuf(StrtAdds + 35 + ctr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber1(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 35 + ctr) += CnfgCommPrm.PhoneNumber1(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 43 + ctr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber2(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 43 + ctr) += CnfgCommPrm.PhoneNumber2(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 51 + ctr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber3(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 51 + ctr) += CnfgCommPrm.PhoneNumber3(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 59 + ctr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber4(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 59 + ctr) += CnfgCommPrm.PhoneNumber4(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 83 + ctr) = CUShort((CUShort(CnfgCommPrm.APNUserName(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 83 + ctr) += CnfgCommPrm.APNUserName(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 91 + ctr) = CUShort((CUShort(CnfgCommPrm.APNPassword(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 91 + ctr) += CnfgCommPrm.APNPassword(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 99 + ctr) = CUShort((CUShort(CnfgCommPrm.APNName(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 99 + ctr) += CnfgCommPrm.APNName(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 107 + ctr) = CUShort((CUShort(CnfgCommPrm.SMSServCenterNo(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 107 + ctr) += CnfgCommPrm.SMSServCenterNo(2 * ctr)
            Next

            ' Domain-name bytes 0 to 19 go into offsets 67-76.
            For ctr = 0 To 9
                MBVariable.MBWrRegBuf(StrtAdds + 67 + ctr) = CUShort((CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 67 + ctr) += CnfgCommPrm.DNSDomainNameExtn(2 * ctr)
            Next
            ' After the loop ctr is 10, so this line stores byte 20 alone at offset 77 as a low
            ' byte with a zero high byte; this function writes nothing to offsets 78 to 82.
            MBVariable.MBWrRegBuf(StrtAdds + 67 + ctr) = CnfgCommPrm.DNSDomainNameExtn(2 * ctr)

            ' Two registers (four bytes) per address field, filling offsets 115-126.
            For ctr = 0 To 1
                MBVariable.MBWrRegBuf(StrtAdds + 115 + ctr) = CUShort((CUShort(CnfgCommPrm.NetworkIP(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 115 + ctr) += CnfgCommPrm.NetworkIP(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 117 + ctr) = CUShort((CUShort(CnfgCommPrm.GatewayIP(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 117 + ctr) += CnfgCommPrm.GatewayIP(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 119 + ctr) = CUShort((CUShort(CnfgCommPrm.SubnetMask(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 119 + ctr) += CnfgCommPrm.SubnetMask(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 121 + ctr) = CUShort((CUShort(CnfgCommPrm.UserIPNumber1(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 121 + ctr) += CnfgCommPrm.UserIPNumber1(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 123 + ctr) = CUShort((CUShort(CnfgCommPrm.UserIPNumber2(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 123 + ctr) += CnfgCommPrm.UserIPNumber2(2 * ctr)

                MBVariable.MBWrRegBuf(StrtAdds + 125 + ctr) = CUShort((CUShort(CnfgCommPrm.UserIPNumber3(2 * ctr + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(StrtAdds + 125 + ctr) += CnfgCommPrm.UserIPNumber3(2 * ctr)
            Next
            ' Offset 127, the last register of the block, holds the two spare bytes.
            MBVariable.MBWrRegBuf(StrtAdds + 127) = CUShort((CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(StrtAdds + 127) += CnfgCommPrm.DummyByte1

            ' Sums the low and high bytes of offsets 2-127, skipping the mark and checksum words;
            ' register &H4241 adds &H41 + &H42 = 131. With 16-bit registers the total is at most
            ' 126 × 510 = 64260, so it fits in a UShort.
            ChkSum = 0
            For ctr = 2 To 127
                ChkSum += (MBVariable.MBWrRegBuf(StrtAdds + ctr) And &HFF) + (MBVariable.MBWrRegBuf(StrtAdds + ctr) >> 8)
            Next
            ' The checksum is kept in slot 10 of ChckSumBuf, not in register 1, which stays zero.
            ChckSumBuf(10) = ChkSum

            RtnSts = 1
            Return RtnSts

        Catch ex As Exception
            ' Failures are silent unless DEBUG_ENBL is set.
            If DEBUG_ENBL Then
                MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            ' The caller gets the same 0 here as for a missing mark, so it cannot tell the two
            ' cases apart.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks read registers 1280 to 1407 into CnfgSynPrm. Returns 1 on success, and 0 on a
    ''' missing mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte

        Try
            Dim RtnSts As Byte = 0
            Dim StrtAdds As Integer = 1280
            Dim ctr As Integer

            ' The mark and checksum word are stored before the mark check, so even a rejected
            ' block overwrites those two fields. The checksum is kept as read and is not compared
            ' with the data here.
            CnfgSynPrm.BlockInitMark = MBVariable.MBRdRegBuf(StrtAdds + 0)
            CnfgSynPrm.BlockChckSum = MBVariable.MBRdRegBuf(StrtAdds + 1)
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                Return RtnSts
            End If

            ' Eight 32-bit values come from register pairs at offsets 2-17, high word first;
            ' registers &H0001 and &H0002 give 1 × 65536 + 2 = 65538.
            For ctr = 0 To 7
                CnfgSynPrm.DRegParam(ctr) = CUInt(MBVariable.MBRdRegBuf(StrtAdds + 2 + (ctr * 2)) * 65536UI + MBVariable.MBRdRegBuf(StrtAdds + 3 + (ctr * 2)))
            Next
            ' 102 single-register values at offsets 18-119, then eight more at 120-127, fill the
            ' block exactly up to its last register.
            For ctr = 0 To 101
                CnfgSynPrm.SRegParam(ctr) = MBVariable.MBRdRegBuf(StrtAdds + 18 + ctr)
            Next
            For ctr = 0 To 7
                CnfgSynPrm.BitParam(ctr) = MBVariable.MBRdRegBuf(StrtAdds + 120 + ctr)
            Next

            RtnSts = 1
            Return RtnSts

        Catch ex As Exception
            If DEBUG_ENBL Then
                MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Reverse of InitSetCnfgSynPrm: writes CnfgSynPrm into write registers 1280 to 1407 with the
    ''' same layout and records the byte-sum checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte

        Try
            Dim RtnSts As Byte = 0
            Dim StrtAdds As Integer = 1280
            Dim ctr As Integer
            Dim ChkSum As UInt16

            ' As in InitGetCnfgCommPrm, the mark and a zero checksum word are written before the
            ' mark test.
            MBVariable.MBWrRegBuf(StrtAdds + 0) = CnfgSynPrm.BlockInitMark
            MBVariable.MBWrRegBuf(StrtAdds + 1) = 0
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                Return RtnSts
            End If

            ' Shift binds tighter than And, so the first line takes the upper 16 bits. 65538
            ' splits into &H0001 at the even offset and &H0002 at the odd one, the order the read
            ' side expects.
            For ctr = 0 To 7
                MBVariable.MBWrRegBuf(StrtAdds + 2 + (ctr * 2)) = CUShort(CnfgSynPrm.DRegParam(ctr) >> 16 And &HFFFFUI)
                MBVariable.MBWrRegBuf(StrtAdds + 3 + (ctr * 2)) = CUShort(CnfgSynPrm.DRegParam(ctr) And &HFFFFUI)
            Next
            For ctr = 0 To 101
                MBVariable.MBWrRegBuf(StrtAdds + 18 + ctr) = CnfgSynPrm.SRegParam(ctr)
            Next
            For ctr = 0 To 7
                MBVariable.MBWrRegBuf(StrtAdds + 120 + ctr) = CnfgSynPrm.BitParam(ctr)
            Next

            ' Same byte sum over offsets 2-127 as the communication block, stored in slot 11.
            ChkSum = 0
            For ctr = 2 To 127
                ChkSum += (MBVariable.MBWrRegBuf(StrtAdds + ctr) And &HFF) + (MBVariable.MBWrRegBuf(StrtAdds + ctr) >> 8)
            Next
            ChckSumBuf(11) = ChkSum

            RtnSts = 1
            Return RtnSts

        Catch ex As Exception
            If DEBUG_ENBL Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks read registers 1408 to 1535 into the twelve input strings of CnfgInStr1Prm. Returns
    ''' 1 on success, and 0 on a missing mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte

        Try
            Dim RtnSts As Byte = 0
            Dim StrtAdds As Integer = 1408
            Dim ctr As Integer


            CnfgInStr1Prm.BlockInitMark = MBVariable.MBRdRegBuf(StrtAdds + 0)
            CnfgInStr1Prm.BlockChckSum = MBVariable.MBRdRegBuf(StrtAdds + 1)
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Return RtnSts
            End If

            ' The strings use indices 0 to 20 (21 bytes each) and are packed back to back, so each
            ' pair of strings spans 21 registers. An odd-numbered string (01, 03, …) starts at a
            ' register's low byte. The even-numbered string after it starts at the high byte of
            ' the register where its predecessor ends. DigIN01 fills offsets 2-11 plus the low
            ' byte of 12, and DigIN02 takes the high byte of 12 plus 13-22.
            For ctr = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * ctr) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 2 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN01Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 2 + ctr) >> 8 And &HFF)

                ' For even-numbered strings the loop covers indices 1 to 20, with the low byte
                ' going to the odd index. Index 0 comes from the shared register handled after the
                ' loop.
                CnfgInStr1Prm.DigIN02Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 13 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN02Str(2 * ctr + 2) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 13 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN03Str(2 * ctr) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 23 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN03Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 23 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN04Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 34 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN04Str(2 * ctr + 2) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 34 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN05Str(2 * ctr) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 44 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN05Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 44 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN06Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 55 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN06Str(2 * ctr + 2) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 55 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN07Str(2 * ctr) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 65 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN07Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 65 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN08Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 76 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN08Str(2 * ctr + 2) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 76 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN09Str(2 * ctr) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 86 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN09Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 86 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN10Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 97 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN10Str(2 * ctr + 2) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 97 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN11Str(2 * ctr) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 107 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN11Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 107 + ctr) >> 8 And &HFF)

                CnfgInStr1Prm.DigIN12Str(2 * ctr + 1) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 118 + ctr) And &HFF)
                CnfgInStr1Prm.DigIN12Str(2 * ctr + 2) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 118 + ctr) >> 8 And &HFF)
            Next

            ' Offsets 12, 33, 54, 75, 96 and 117 are shared registers. Each holds the last byte
            ' (index 20) of one string in its low byte and the first byte (index 0) of the next
            ' string in its high byte. Six pairs of 21 registers fill offsets 2-127 exactly, since
            ' 6 × 21 = 126.
            CnfgInStr1Prm.DigIN01Str(20) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 12) And &HFF)
            CnfgInStr1Prm.DigIN02Str(0) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 12) >> 8 And &HFF)

            CnfgInStr1Prm.DigIN03Str(20) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 33) And &HFF)
            CnfgInStr1Prm.DigIN04Str(0) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 33) >> 8 And &HFF)

            CnfgInStr1Prm.DigIN05Str(20) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 54) And &HFF)
            CnfgInStr1Prm.DigIN06Str(0) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 54) >> 8 And &HFF)

            CnfgInStr1Prm.DigIN07Str(20) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 75) And &HFF)
            CnfgInStr1Prm.DigIN08Str(0) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 75) >> 8 And &HFF)

            CnfgInStr1Prm.DigIN09Str(20) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 96) And &HFF)
            CnfgInStr1Prm.DigIN10Str(0) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 96) >> 8 And &HFF)

            CnfgInStr1Prm.DigIN11Str(20) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 117) And &HFF)
            CnfgInStr1Prm.DigIN12Str(0) = CByte(MBVariable.MBRdRegBuf(StrtAdds + 117) >> 8 And &HFF)

            RtnSts = 1
            Return RtnSts

        Catch ex As Exception
            If DEBUG_ENBL Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Reverse of InitSetCnfgInStr1Prm: packs the twelve strings into write registers 1408 to 1535
    ''' with the same shared-register layout, and records the byte-sum checksum in ChckSumBuf(12).
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte

        Try
            Dim RtnSts As Byte = 0
            Dim StrtAdds As Integer = 1408
            Dim ctr As Integer
            Dim ChkSum As UInt16

            ' A block without &HAAAA is reduced to its mark and a zero checksum word, as in the
            ' other InitGet functions.
            MBVariable.MBWrRegBuf(StrtAdds + 0) = CnfgInStr1Prm.BlockInitMark
            MBVariable.MBWrRegBuf(StrtAdds + 1) = 0
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Return RtnSts
            End If

            For ctr = 0 To 9
                ' The low byte is assigned first and the high byte added after, so each register
                ' starts from a fresh value instead of adding to what the buffer held before.
                MBVariable.MBWrRegBuf(StrtAdds + 2 + ctr) = CShort(CnfgInStr1Prm.DigIN01Str(2 * ctr) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 2 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN01Str(2 * ctr + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 13 + ctr) = CShort(CnfgInStr1Prm.DigIN02Str(2 * ctr + 1) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 13 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(2 * ctr + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 23 + ctr) = CShort(CnfgInStr1Prm.DigIN03Str(2 * ctr) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 23 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN03Str(2 * ctr + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 34 + ctr) = CShort(CnfgInStr1Prm.DigIN04Str(2 * ctr + 1) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 34 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(2 * ctr + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 44 + ctr) = CShort(CnfgInStr1Prm.DigIN05Str(2 * ctr) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 44 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN05Str(2 * ctr + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 55 + ctr) = CShort(CnfgInStr1Prm.DigIN06Str(2 * ctr + 1) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 55 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(2 * ctr + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 65 + ctr) = CShort(CnfgInStr1Prm.DigIN07Str(2 * ctr) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 65 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN07Str(2 * ctr + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 76 + ctr) = CShort(CnfgInStr1Prm.DigIN08Str(2 * ctr + 1) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 76 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(2 * ctr + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 86 + ctr) = CShort(CnfgInStr1Prm.DigIN09Str(2 * ctr) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 86 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN09Str(2 * ctr + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 97 + ctr) = CShort(CnfgInStr1Prm.DigIN10Str(2 * ctr + 1) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 97 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(2 * ctr + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 107 + ctr) = CShort(CnfgInStr1Prm.DigIN11Str(2 * ctr) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 107 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN11Str(2 * ctr + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf(StrtAdds + 118 + ctr) = CShort(CnfgInStr1Prm.DigIN12Str(2 * ctr + 1) And &HFF)
                MBVariable.MBWrRegBuf(StrtAdds + 118 + ctr) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(2 * ctr + 2)) << 8) And &HFF00)
            Next

            ' The loop never writes the six shared offsets, so these lines are the only place in
            ' this function that sets those words. Each joins one string's index 20 with the next
            ' string's index 0.
            MBVariable.MBWrRegBuf(StrtAdds + 12) = CShort(CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBVariable.MBWrRegBuf(StrtAdds + 12) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(StrtAdds + 33) = CShort(CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBVariable.MBWrRegBuf(StrtAdds + 33) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(StrtAdds + 54) = CShort(CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBVariable.MBWrRegBuf(StrtAdds + 54) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(StrtAdds + 75) = CShort(CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBVariable.MBWrRegBuf(StrtAdds + 75) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(StrtAdds + 96) = CShort(CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBVariable.MBWrRegBuf(StrtAdds + 96) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(StrtAdds + 117) = CShort(CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBVariable.MBWrRegBuf(StrtAdds + 117) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00)

            ' The checksum covers offsets 2-127, which here are exactly the 252 string bytes,
            ' since the strings fill that range completely.
            ChkSum = 0
            For ctr = 2 To 127
                ChkSum += (MBVariable.MBWrRegBuf(StrtAdds + ctr) And &HFF) + (MBVariable.MBWrRegBuf(StrtAdds + ctr) >> 8)
            Next
            ChckSumBuf(12) = ChkSum

            RtnSts = 1
            Return RtnSts

        Catch ex As Exception
            If DEBUG_ENBL Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function


End Class
End Namespace
