' Copies configuration blocks between in-memory structures and the 16-bit register buffers in
' MBVariable, one 128-register block per structure. The Get methods pack a structure into
' MBWrRegBuf and add up its bytes into a ChckSumBuf slot. The Set methods unpack MBRdRegBuf into a
' structure. Every method first checks word 0 of its block for the &HAAAA mark and stops when it
' is absent. Text fields sit two bytes per register with the even-indexed byte in the low half,
' and signed values travel as 16-bit two's complement. Each method returns 1 only after a full
' pass; a missing mark or an exception returns 0.
Imports System.IO.Ports
Imports System.Math
Imports System.Net.Mail
Imports System.Security.Cryptography

Namespace D9001D

    Partial Public Class MainFrm_D500LiteMK2
        Inherits System.Windows.Forms.Form

#Region "Variables Defination"

        ''' <summary>
        ''' Sender 6 and 7 settings: filled from the read buffer by InitSetCnfgSnd67Prm and packed
        ''' back into the write buffer by InitGetCnfgSnd67Prm.
        ''' </summary>
        Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

#End Region

#Region "Procedures and Functions"

        ''' <summary>
        ''' Packs CnfgSnd45Prm into write registers 896 to 1023 and records the block's byte sum in
        ''' ChckSumBuf(8); returns 1 when the whole block is written.
        ''' </summary>
        Private Function InitGetCnfgSnd45Prm() As Byte

            Try

                ' Preset to 0 so the early exit on a bad mark and any exception both report
                ' failure.
                InitGetCnfgSnd45Prm = 0
                Dim WrInitAddrVar As Integer = 896

                ' Words 0 and 1 are written even when the mark is wrong, so the receiver sees the
                ' mark as it stands and a zero checksum word. The real checksum goes to
                ' ChckSumBuf, not here.
                MBVariable.MBWrRegBuf(WrInitAddrVar + 0) = CnfgSnd45Prm.BlockInitMark
                MBVariable.MBWrRegBuf(WrInitAddrVar + 1) = 0

                ' Without the mark, registers 898 to 1023 keep whatever they held before and the
                ' checksum slot is not updated.
                If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then Exit Function

                MBVariable.MBWrRegBuf(WrInitAddrVar + 2) = CnfgSnd45Prm.Snd4TypParam
                ' The limits are Shorts. And &HFFFF widens to a sign-extended Integer, then keeps
                ' the low 16 bits, so -5 becomes &HFFFB (65531) and 5 stays 5.
                MBVariable.MBWrRegBuf(WrInitAddrVar + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)

                ' Sender 4 table: 32 entries in words 7 to 38, masked the same way as the limits.
                For Idx = 0 To 31
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 7 + Idx) = CUShort(CnfgSnd45Prm.Snd4Table(Idx) And &HFFFF)
                Next

                For Idx = 0 To 7
                    ' Each register carries two characters, the odd-indexed byte in the high half.
                    ' Bytes &H41 at index 0 and &H42 at index 1 give &H4241. The 16-byte name
                    ' fills words 39 to 46.
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 39 + Idx) = CType(CInt(CnfgSnd45Prm.Snd4NameStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 39 + Idx) += CType(CnfgSnd45Prm.Snd4NameStr((2 * Idx) + 0), UInt16)
                Next

                ' The alarm texts are 18 bytes each: low alarm in words 47 to 55, high alarm in
                ' words 56 to 64.
                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 47 + Idx) = CType(CInt(CnfgSnd45Prm.Snd4LowAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 47 + Idx) += CType(CnfgSnd45Prm.Snd4LowAlrmStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 56 + Idx) = CType(CInt(CnfgSnd45Prm.Snd4HighAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 56 + Idx) += CType(CnfgSnd45Prm.Snd4HighAlrmStr((2 * Idx) + 0), UInt16)
                Next

                ' Sender 5 repeats the sender 4 layout shifted by 63 words: type at 65, limits at
                ' 66 to 69, table at 70 to 101, name at 102 to 109, alarm texts at 110 to 127.
                MBVariable.MBWrRegBuf(WrInitAddrVar + 65) = CnfgSnd45Prm.Snd5TypParam
                MBVariable.MBWrRegBuf(WrInitAddrVar + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

                For Idx = 0 To 31
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 70 + Idx) = CUShort(CnfgSnd45Prm.Snd5Table(Idx) And &HFFFF)
                Next

                For Idx = 0 To 7
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 102 + Idx) = CType(CInt(CnfgSnd45Prm.Snd5NameStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 102 + Idx) += CType(CnfgSnd45Prm.Snd5NameStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 110 + Idx) = CType(CInt(CnfgSnd45Prm.Snd5LowAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 110 + Idx) += CType(CnfgSnd45Prm.Snd5LowAlrmStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 119 + Idx) = CType(CInt(CnfgSnd45Prm.Snd5HighAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 119 + Idx) += CType(CnfgSnd45Prm.Snd5HighAlrmStr((2 * Idx) + 0), UInt16)
                Next

                ' Plain 16-bit sum of every byte in words 2 to 127, so the mark and checksum words
                ' are left out. The largest total is 126 × 2 × 255 = 64260, which fits in UInt16
                ' without overflow.
                Dim CalCckSum As UInt16 = 0

                For Idx = 2 To 127
                    ' Low byte first, then the high byte shifted down. A register of &H4241 adds
                    ' &H41 + &H42 = 131.
                    CalCckSum += MBVariable.MBWrRegBuf(WrInitAddrVar + Idx) And &HFF
                    CalCckSum += (CType(MBVariable.MBWrRegBuf(WrInitAddrVar + Idx) >> 8, UInt16))
                Next

                ' Slot 8 belongs to this block; the Sender 6/7 block uses slot 9.
                ChckSumBuf(8) = CalCckSum

                InitGetCnfgSnd45Prm = 1

            Catch ex As Exception
                ' Any failure, such as an array shorter than the loops expect, gives 0. Registers
                ' already written stay written.
                InitGetCnfgSnd45Prm = 0
            End Try

        End Function

        ''' <summary>
        ''' Unpacks read registers 1024 to 1151 into CnfgSnd67Prm; the exact inverse of the layout
        ''' that InitGetCnfgSnd67Prm writes.
        ''' </summary>
        Private Function InitSetCnfgSnd67Prm() As Byte

            Try

                InitSetCnfgSnd67Prm = 0
                Dim RdInitAddrVar As Integer = 1024

                ' The mark and stored checksum are copied even when the mark is bad. The checksum
                ' is only stored here and is not compared with the data.
                CnfgSnd67Prm.BlockInitMark = MBVariable.MBRdRegBuf(RdInitAddrVar + 0)
                CnfgSnd67Prm.BlockChckSum = MBVariable.MBRdRegBuf(RdInitAddrVar + 1)

                ' Without the mark, every other field of CnfgSnd67Prm keeps its previous value.
                If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then Exit Function

                CnfgSnd67Prm.Snd6TypParam = MBVariable.MBRdRegBuf(RdInitAddrVar + 2)
                ' Turns a 16-bit register back into a signed value: &HFFFB Xor &H8000 = 32763,
                ' minus 32768 gives -5; &H0005 Xor &H8000 = 32773, minus 32768 gives 5.
                CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 3) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 4) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 5) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 6) Xor &H8000) - &H8000)

                ' 32 table entries from words 7 to 38, sign-restored like the limits.
                For Idx = 0 To 31
                    CnfgSnd67Prm.Snd6Table(Idx) = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 7 + Idx) Xor &H8000) - &H8000)
                Next

                For Idx = 0 To 7
                    ' Low byte to the even index and high byte to the odd index, reversing the
                    ' packing. &H4241 yields &H41 then &H42.
                    CnfgSnd67Prm.Snd6NameStr(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 39 + Idx) And &HFF, Byte)
                    CnfgSnd67Prm.Snd6NameStr((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 39 + Idx) >> 8 And &HFF, Byte)
                Next

                ' 9 registers give the 18-byte low alarm text; the high alarm text follows at 56
                ' to 64.
                For Idx = 0 To 8
                    CnfgSnd67Prm.Snd6LowAlrmStr(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 47 + Idx) And &HFF, Byte)
                    CnfgSnd67Prm.Snd6LowAlrmStr((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 47 + Idx) >> 8 And &HFF, Byte)
                Next

                For Idx = 0 To 8
                    CnfgSnd67Prm.Snd6HighAlrmStr(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 56 + Idx) And &HFF, Byte)
                    CnfgSnd67Prm.Snd6HighAlrmStr((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 56 + Idx) >> 8 And &HFF, Byte)
                Next

                ' Sender 7 uses the same layout as sender 6, shifted by 63 words.
                CnfgSnd67Prm.Snd7TypParam = MBVariable.MBRdRegBuf(RdInitAddrVar + 65)
                CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 66) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 67) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 68) Xor &H8000) - &H8000)
                CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 69) Xor &H8000) - &H8000)

                For Idx = 0 To 31
                    CnfgSnd67Prm.Snd7Table(Idx) = CShort((MBVariable.MBRdRegBuf(RdInitAddrVar + 70 + Idx) Xor &H8000) - &H8000)
                Next

                For Idx = 0 To 7
                    CnfgSnd67Prm.Snd7NameStr(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 102 + Idx) And &HFF, Byte)
                    CnfgSnd67Prm.Snd7NameStr((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 102 + Idx) >> 8 And &HFF, Byte)
                Next

                For Idx = 0 To 8
                    CnfgSnd67Prm.Snd7LowAlrmStr(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 110 + Idx) And &HFF, Byte)
                    CnfgSnd67Prm.Snd7LowAlrmStr((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 110 + Idx) >> 8 And &HFF, Byte)
                Next

                For Idx = 0 To 8
                    CnfgSnd67Prm.Snd7HighAlrmStr(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 119 + Idx) And &HFF, Byte)
                    CnfgSnd67Prm.Snd7HighAlrmStr((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 119 + Idx) >> 8 And &HFF, Byte)
                Next

                ' Success is reported only after every field has been read. An exception partway
                ' through leaves the structure half updated.
                InitSetCnfgSnd67Prm = 1

            Catch ex As Exception
                InitSetCnfgSnd67Prm = 0
            End Try

        End Function

        ''' <summary>
        ''' Packs CnfgSnd67Prm into write registers 1024 to 1151, mirroring InitGetCnfgSnd45Prm at a
        ''' different base and checksum slot.
        ''' </summary>
        Private Function InitGetCnfgSnd67Prm() As Byte

            Try

                InitGetCnfgSnd67Prm = 0
                ' The same base as the read in InitSetCnfgSnd67Prm, so read and write buffers
                ' share one register map for this block.
                Dim WrInitAddrVar As Integer = 1024

                MBVariable.MBWrRegBuf(WrInitAddrVar + 0) = CnfgSnd67Prm.BlockInitMark
                ' Checksum word zeroed; the computed sum goes to ChckSumBuf(9) instead.
                MBVariable.MBWrRegBuf(WrInitAddrVar + 1) = 0

                ' A bad mark leaves words 2 to 127 of the buffer and ChckSumBuf(9) untouched.
                If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then Exit Function

                MBVariable.MBWrRegBuf(WrInitAddrVar + 2) = CnfgSnd67Prm.Snd6TypParam
                MBVariable.MBWrRegBuf(WrInitAddrVar + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)

                For Idx = 0 To 31
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 7 + Idx) = CUShort(CnfgSnd67Prm.Snd6Table(Idx) And &HFFFF)
                Next

                For Idx = 0 To 7
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 39 + Idx) = CType(CInt(CnfgSnd67Prm.Snd6NameStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 39 + Idx) += CType(CnfgSnd67Prm.Snd6NameStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 47 + Idx) = CType(CInt(CnfgSnd67Prm.Snd6LowAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 47 + Idx) += CType(CnfgSnd67Prm.Snd6LowAlrmStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 56 + Idx) = CType(CInt(CnfgSnd67Prm.Snd6HighAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 56 + Idx) += CType(CnfgSnd67Prm.Snd6HighAlrmStr((2 * Idx) + 0), UInt16)
                Next

                MBVariable.MBWrRegBuf(WrInitAddrVar + 65) = CnfgSnd67Prm.Snd7TypParam
                MBVariable.MBWrRegBuf(WrInitAddrVar + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
                MBVariable.MBWrRegBuf(WrInitAddrVar + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)

                For Idx = 0 To 31
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 70 + Idx) = CUShort(CnfgSnd67Prm.Snd7Table(Idx) And &HFFFF)
                Next

                For Idx = 0 To 7
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 102 + Idx) = CType(CInt(CnfgSnd67Prm.Snd7NameStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 102 + Idx) += CType(CnfgSnd67Prm.Snd7NameStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 110 + Idx) = CType(CInt(CnfgSnd67Prm.Snd7LowAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 110 + Idx) += CType(CnfgSnd67Prm.Snd7LowAlrmStr((2 * Idx) + 0), UInt16)
                Next

                For Idx = 0 To 8
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 119 + Idx) = CType(CInt(CnfgSnd67Prm.Snd7HighAlrmStr((2 * Idx) + 1)) << 8 And &HFF00, UInt16)
                    MBVariable.MBWrRegBuf(WrInitAddrVar + 119 + Idx) += CType(CnfgSnd67Prm.Snd7HighAlrmStr((2 * Idx) + 0), UInt16)
                Next

                ' Same byte sum as the sender 4/5 block, over words 1026 to 1151; at most 64260,
                ' so no UInt16 overflow.
                Dim CalCckSum As UInt16 = 0

                For Idx = 2 To 127
                    CalCckSum += MBVariable.MBWrRegBuf(WrInitAddrVar + Idx) And &HFF
                    CalCckSum += (CType(MBVariable.MBWrRegBuf(WrInitAddrVar + Idx) >> 8, UInt16))
                Next

                ' Slot 9 is where this block's sum is kept.
                ChckSumBuf(9) = CalCckSum

                InitGetCnfgSnd67Prm = 1

            Catch ex As Exception
                InitGetCnfgSnd67Prm = 0
            End Try

        End Function

        ''' <summary>
        ''' Unpacks read registers 1152 to 1279 into CnfgCommPrm. Text and address fields are split
        ''' into byte arrays, low byte first.
        ''' </summary>
        Private Function InitSetCnfgCommPrm() As Byte

            Try

                InitSetCnfgCommPrm = 0
                ' Block base 1152, directly after the Sender 6/7 block at 1024.
                Dim RdInitAddrVar As Integer = 1152

                CnfgCommPrm.BlockInitMark = MBVariable.MBRdRegBuf(RdInitAddrVar + 0)
                CnfgCommPrm.BlockChckSum = MBVariable.MBRdRegBuf(RdInitAddrVar + 1)

                ' Mark and checksum are read first; a missing mark leaves every other CnfgCommPrm
                ' field as it was.
                If CnfgCommPrm.BlockInitMark <> &HAAAA Then Exit Function

                ' One loop fills three 22-byte fields of 11 registers each: site ID at 2 to 12,
                ' serial number at 13 to 23, ping address at 24 to 34.
                For Idx = 0 To 10
                    CnfgCommPrm.EngineSiteID(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 2 + Idx) And &HFF, Byte)
                    CnfgCommPrm.EngineSiteID((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 2 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.EngineSerialNo(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 13 + Idx) And &HFF, Byte)
                    CnfgCommPrm.EngineSerialNo((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 13 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.PingAddress(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 24 + Idx) And &HFF, Byte)
                    CnfgCommPrm.PingAddress((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 24 + Idx) >> 8 And &HFF, Byte)
                Next

                ' Eight 16-byte fields of 8 registers each: phone numbers at 35, 43, 51 and 59.
                ' After a gap for the DNS field, the APN user name, password, name and SMS centre
                ' number follow at 83, 91, 99 and 107.
                For Idx = 0 To 7
                    CnfgCommPrm.PhoneNumber1(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 35 + Idx) And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber1((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 35 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber2(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 43 + Idx) And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber2((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 43 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber3(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 51 + Idx) And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber3((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 51 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber4(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 59 + Idx) And &HFF, Byte)
                    CnfgCommPrm.PhoneNumber4((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 59 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.APNUserName(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 83 + Idx) And &HFF, Byte)
                    CnfgCommPrm.APNUserName((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 83 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.APNPassword(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 91 + Idx) And &HFF, Byte)
                    CnfgCommPrm.APNPassword((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 91 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.APNName(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 99 + Idx) And &HFF, Byte)
                    CnfgCommPrm.APNName((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 99 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.SMSServCenterNo(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 107 + Idx) And &HFF, Byte)
                    CnfgCommPrm.SMSServCenterNo((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 107 + Idx) >> 8 And &HFF, Byte)
                Next

                ' The DNS extension takes words 67 to 76, which is 20 bytes, between the last
                ' phone number and the APN user name.
                For Idx = 0 To 9
                    CnfgCommPrm.DNSDomainNameExtn(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 67 + Idx) And &HFF, Byte)
                    CnfgCommPrm.DNSDomainNameExtn((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 67 + Idx) >> 8 And &HFF, Byte)
                Next

                ' The 21st DNS byte is the low half of word 77. Its high half is not read, and the
                ' next mapped field starts at 83.
                CnfgCommPrm.DNSDomainNameExtn(20) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 77) And &HFF, Byte)

                For Idx = 0 To 1
                    CnfgCommPrm.NetworkIP(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 115 + Idx) And &HFF, Byte)
                    CnfgCommPrm.NetworkIP((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 115 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.GatewayIP(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 117 + Idx) And &HFF, Byte)
                    CnfgCommPrm.GatewayIP((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 117 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.SubnetMask(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 119 + Idx) And &HFF, Byte)
                    CnfgCommPrm.SubnetMask((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 119 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.UserIPNumber1(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 121 + Idx) And &HFF, Byte)
                    CnfgCommPrm.UserIPNumber1((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 121 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.UserIPNumber2(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 123 + Idx) And &HFF, Byte)
                    CnfgCommPrm.UserIPNumber2((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 123 + Idx) >> 8 And &HFF, Byte)
                    CnfgCommPrm.UserIPNumber3(2 * Idx) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 125 + Idx) And &HFF, Byte)
                    CnfgCommPrm.UserIPNumber3((2 * Idx) + 1) = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 125 + Idx) >> 8 And &HFF, Byte)
                Next

                ' The last register, 127, is split into two single-byte fields, low half first.
                CnfgCommPrm.DummyByte1 = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 127) And &HFF, Byte)
                CnfgCommPrm.DummyByte2 = CType(MBVariable.MBRdRegBuf(RdInitAddrVar + 127) >> 8 And &HFF, Byte)

                InitSetCnfgCommPrm = 1

            Catch ex As Exception
                ' An exception returns 0, with fields already assigned keeping their new values.
                InitSetCnfgCommPrm = 0
            End Try

        End Function

#End Region

    End Class

End Namespace
