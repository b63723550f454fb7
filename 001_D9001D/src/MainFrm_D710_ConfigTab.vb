' Converts three configuration blocks between the form's parameter structures and the register
' buffers in MBVariable. Each block is 128 16-bit registers starting at a multiple of 16 (80*16,
' 88*16, 96*16). Register 0 holds the init mark &HAAAA, register 1 a checksum, and registers 2 to
' 127 the payload. The InitSet functions decode MBRdRegBuf into CnfgSynPrm, CnfgInStr1Prm or
' CnfgInStr2Prm. The InitGet functions encode a structure into MBWrRegBuf and put a byte-sum
' checksum into ChckSumBuf. Each returns 1 on success and 0 when the mark is wrong or an exception
' is caught.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D710
  Inherits System.Windows.Forms.Form

  '-- Check Sum Buffer (unsigned 16 bit)

  ' --- Cnfg Syn Input Parameters ----
  ' Init
  Private Function InitSetCnfgSynPrm() As Byte
    Try
      ' The result starts at 0, so any early exit or caught exception reports failure; only the
      ' final assignment sets 1.
      InitSetCnfgSynPrm = 0
      Dim RdStrtRegNum, Indx As Integer
      ' 80 * 16 = 1280, so the block covers registers 1280 to 1407: 2 header registers, 16 for D
      ' parameters, 102 for S parameters and 8 for bit parameters, 128 in all.
      RdStrtRegNum = 80 * 16
      ' Block Init Mark
      CnfgSynPrm.BlockInitMark = MBVariable.MBRdRegBuf(RdStrtRegNum + 0)
      ' The mark and the stored checksum are copied into the structure before the mark is checked.
      ' On failure the structure holds the rejected mark while every other field keeps its
      ' previous value. The checksum is only copied here and is never verified against the
      ' payload.
      CnfgSynPrm.BlockChckSum = MBVariable.MBRdRegBuf(RdStrtRegNum + 1)
      If CnfgSynPrm.BlockInitMark <> &HAAAA Then
        InitSetCnfgSynPrm = 0
        Exit Function
      End If
      ' D Register Parameters
      For Indx = 0 To 7
        ' Each 32-bit D parameter uses two registers, high word first, at offsets 2 to 17. The
        ' UInt32 casts keep the multiply from overflowing a 16-bit value. For example, registers 1
        ' and &H86A0 (34464) give 65536 + 34464 = 100000.
        CnfgSynPrm.DRegParam(Indx) = (CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + Indx * 2), UInt32) * 65536UI) _
                               + CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + Indx * 2 + 1), UInt32)
      Next Indx
      ' S Register Parameters
      For Indx = 0 To 102 - 1
        ' The S parameters take offsets 18 to 119, directly after the 16 D registers.
        CnfgSynPrm.SRegParam(Indx) = MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 2 * 8 + Indx)
      Next Indx
      ' Bit Parameters
      For Indx = 0 To 8 - 1
        ' The bit parameters take offsets 120 to 127, the last 8 registers of the 128-register
        ' block.
        CnfgSynPrm.BitParam(Indx) = MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 2 * 8 + 102 + Indx)
      Next Indx

      InitSetCnfgSynPrm = 1
    Catch ex As Exception
      ' An exception, for example from an array shorter than the loop bounds, is swallowed. The
      ' function then returns 0, and the structure may be only partly updated.
      If (0) Then MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      InitSetCnfgSynPrm = 0
    End Try
  End Function
  ''' <summary>
  ''' Mirrors InitSetCnfgSynPrm, writing the same layout from CnfgSynPrm into MBWrRegBuf at the same
  ''' base, 1280.
  ''' </summary>
  Private Function InitGetCnfgSynPrm() As Byte
    Try
      InitGetCnfgSynPrm = 0
      Dim WrStrtRegNum, Indx As Integer
      Dim ChkSum As UInt16
      WrStrtRegNum = 80 * 16
      ' Block Init Mark
      MBVariable.MBWrRegBuf(WrStrtRegNum + 0) = CnfgSynPrm.BlockInitMark
      ' The checksum register is written as 0. The computed sum goes into ChckSumBuf(11), not into
      ' this register.
      MBVariable.MBWrRegBuf(WrStrtRegNum + 1) = 0
      ' The mark is written even when it is invalid. The function then exits, leaving the payload
      ' registers and ChckSumBuf(11) unchanged.
      If CnfgSynPrm.BlockInitMark <> &HAAAA Then
        InitGetCnfgSynPrm = 0
        Exit Function
      End If
      ' D Register Parameters
      For Indx = 0 To 7
        ' Splits each 32-bit value into high word then low word, the reverse of the decode. For
        ' example, 100000 becomes 1 at the even offset and 34464 (&H86A0) at the next one.
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + Indx * 2) = (CnfgSynPrm.DRegParam(Indx) >> 16) And &HFFFFUI
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + Indx * 2 + 1) = (CnfgSynPrm.DRegParam(Indx) And &HFFFFUI)
      Next Indx
      ' S Register Parameters
      For Indx = 0 To 102 - 1
        ' Writes the S parameters to offsets 18 to 119, matching the decode.
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 2 * 8 + Indx) = CType(CnfgSynPrm.SRegParam(Indx), UInt16)
      Next Indx
      ' Bit Parameters
      For Indx = 0 To 8 - 1
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 2 * 8 + 102 + Indx) = CnfgSynPrm.BitParam(Indx)
      Next Indx
      ' Check Sum
      ChkSum = 0
      ' Sums the low and high bytes of payload offsets 2 to 127, leaving out the two header
      ' registers. That is 126 registers, or 252 bytes. The largest possible sum is 252 * 255 =
      ' 64260, which fits in UInt16. For example, a register holding &H1234 adds &H12 + &H34 =
      ' &H46 (70).
      For Indx = 2 To 128 - 1
        ChkSum += ((MBVariable.MBWrRegBuf(WrStrtRegNum + Indx) << 0) And &HFF)
        ChkSum += ((MBVariable.MBWrRegBuf(WrStrtRegNum + Indx) And &HFF00) >> 8)
      Next Indx
      ' Slot 11 holds this block's sum. InitGetCnfgInStr1Prm uses slot 12 for its block.
      ChckSumBuf(11) = ChkSum

      InitGetCnfgSynPrm = 1
    Catch ex As Exception
      If (0) Then MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      InitGetCnfgSynPrm = 0
    End Try
  End Function
  ' -------------------------************-----------------------
  ' --- Cnfg Input 1 Parameters ----
  Private Function InitSetCnfgInStr1Prm() As Byte
    Try
      InitSetCnfgInStr1Prm = 0
      Dim RdStrtRegNum, Indx As Integer
      ' 88 * 16 = 1408, the block directly after the 1280 to 1407 block used by CnfgSynPrm.
      RdStrtRegNum = 88 * 16
      ' Block Init Mark
      CnfgInStr1Prm.BlockInitMark = MBVariable.MBRdRegBuf(RdStrtRegNum + 0)
      CnfgInStr1Prm.BlockChckSum = MBVariable.MBRdRegBuf(RdStrtRegNum + 1)
      ' As in InitSetCnfgSynPrm, the mark and checksum have already been stored when this check
      ' rejects the block.
      If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
        InitSetCnfgInStr1Prm = 0
        Exit Function
      End If
      ' Digital Inputs String Parameters
      For Indx = 0 To 10 - 1
        ' Low Byte is First
        CnfgInStr1Prm.DigIN01Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + Indx) And &HFF, Byte)
        ' Each pass reads one register at offset 2 + Indx. Ten passes fill bytes 0 to 19 of the
        ' first string in each pair.
        CnfgInStr1Prm.DigIN01Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + Indx) >> 8) _
                                                     And &HFF), Byte)
        ' The twelve 21-byte strings are packed in pairs, as one 42-byte stream spanning 21
        ' registers. The second string of a pair starts in the high byte of the pair's eleventh
        ' register, so its bytes 1 to 20 come from the next ten registers. The pairs start at
        ' offsets 2, 23, 44, 65, 86 and 107.
        CnfgInStr1Prm.DigIN02Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 11 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN02Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 11 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN03Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 21 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN03Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 21 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN04Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 32 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN04Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 32 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN05Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 42 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN05Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 42 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN06Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 53 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN06Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 53 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN07Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 63 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN07Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 63 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN08Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 74 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN08Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 74 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN09Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 84 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN09Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 84 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN10Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 95 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN10Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 95 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN11Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 105 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN11Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 105 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr1Prm.DigIN12Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 116 + Indx) And &HFF, Byte)
        CnfgInStr1Prm.DigIN12Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 116 + Indx) >> 8) _
                                                     And &HFF), Byte)
      Next Indx
      ' The register shared by each pair is at offset 12, 33, 54, 75, 96 or 117. For example,
      ' offset 12 gives its low byte to DigIN01Str(20) and its high byte to DigIN02Str(0). So
      ' every string array needs indices 0 to 20.
      CnfgInStr1Prm.DigIN01Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 12) And &HFF, Byte)
      CnfgInStr1Prm.DigIN02Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 12) >> 8) And &HFF), Byte)
      CnfgInStr1Prm.DigIN03Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 33) And &HFF, Byte)
      CnfgInStr1Prm.DigIN04Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 33) >> 8) And &HFF), Byte)
      CnfgInStr1Prm.DigIN05Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 54) And &HFF, Byte)
      CnfgInStr1Prm.DigIN06Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 54) >> 8) And &HFF), Byte)
      CnfgInStr1Prm.DigIN07Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 75) And &HFF, Byte)
      CnfgInStr1Prm.DigIN08Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 75) >> 8) And &HFF), Byte)
      CnfgInStr1Prm.DigIN09Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 96) And &HFF, Byte)
      CnfgInStr1Prm.DigIN10Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 96) >> 8) And &HFF), Byte)
      CnfgInStr1Prm.DigIN11Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 117) And &HFF, Byte)
      ' The last pair ends at offset 127 (DigIN12Str bytes 1 to 20 come from offsets 118 to 127).
      ' The six pairs therefore fill the whole block after the header.
      CnfgInStr1Prm.DigIN12Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 117) >> 8) And &HFF), Byte)

      ' Success is reported only after all twelve strings, including their shared-register bytes,
      ' have been filled.
      InitSetCnfgInStr1Prm = 1
    Catch ex As Exception
      ' An out-of-range index, for example from a string array with fewer than 21 elements, lands
      ' here. The function returns 0 with the strings only partly filled.
      If (0) Then MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      InitSetCnfgInStr1Prm = 0
    End Try
  End Function
  ''' <summary>
  ''' Mirrors InitSetCnfgInStr1Prm, packing the twelve strings into MBWrRegBuf at base 1408 with the
  ''' same pair layout.
  ''' </summary>
  Private Function InitGetCnfgInStr1Prm() As Byte
    Try
      InitGetCnfgInStr1Prm = 0
      Dim WrStrtRegNum, Indx As Integer
      Dim ChkSum As UInt16
      WrStrtRegNum = 88 * 16
      ' Block Init Mark
      MBVariable.MBWrRegBuf(WrStrtRegNum + 0) = CnfgInStr1Prm.BlockInitMark
      ' The checksum register is cleared. The sum computed below is stored in ChckSumBuf(12)
      ' instead.
      MBVariable.MBWrRegBuf(WrStrtRegNum + 1) = 0
      ' An invalid mark is still written to the buffer before the early exit. The payload and
      ' ChckSumBuf(12) are left unchanged.
      If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
        InitGetCnfgInStr1Prm = 0
        Exit Function
      End If
      ' Digital Inputs String Parameters
      For Indx = 0 To 10 - 1
        ' The plain assignment of the low byte must come before the += of the high byte. It clears
        ' whatever the register held, and if the order were swapped the low byte would be lost.
        ' The two bytes occupy separate bits, so the addition gives the same result as a bitwise
        ' Or.
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + Indx) = CType(CnfgInStr1Prm.DigIN01Str(0 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + Indx) += ((CType(CnfgInStr1Prm.DigIN01Str(1 + 2 * Indx), UInt16) << 8) And &HFF00)
        ' These offsets (2 + 11 + Indx and so on) must match the decode exactly, or the strings
        ' would shift by a byte or a register when read back.
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 11 + Indx) = CType(CnfgInStr1Prm.DigIN02Str(1 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 11 + Indx) += ((CType(CnfgInStr1Prm.DigIN02Str(2 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 21 + Indx) = CType(CnfgInStr1Prm.DigIN03Str(0 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 21 + Indx) += ((CType(CnfgInStr1Prm.DigIN03Str(1 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 32 + Indx) = CType(CnfgInStr1Prm.DigIN04Str(1 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 32 + Indx) += ((CType(CnfgInStr1Prm.DigIN04Str(2 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 42 + Indx) = CType(CnfgInStr1Prm.DigIN05Str(0 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 42 + Indx) += ((CType(CnfgInStr1Prm.DigIN05Str(1 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 53 + Indx) = CType(CnfgInStr1Prm.DigIN06Str(1 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 53 + Indx) += ((CType(CnfgInStr1Prm.DigIN06Str(2 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 63 + Indx) = CType(CnfgInStr1Prm.DigIN07Str(0 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 63 + Indx) += ((CType(CnfgInStr1Prm.DigIN07Str(1 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 74 + Indx) = CType(CnfgInStr1Prm.DigIN08Str(1 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 74 + Indx) += ((CType(CnfgInStr1Prm.DigIN08Str(2 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 84 + Indx) = CType(CnfgInStr1Prm.DigIN09Str(0 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 84 + Indx) += ((CType(CnfgInStr1Prm.DigIN09Str(1 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 95 + Indx) = CType(CnfgInStr1Prm.DigIN10Str(1 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 95 + Indx) += ((CType(CnfgInStr1Prm.DigIN10Str(2 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 105 + Indx) = CType(CnfgInStr1Prm.DigIN11Str(0 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 105 + Indx) += ((CType(CnfgInStr1Prm.DigIN11Str(1 + 2 * Indx), UInt16) << 8) And &HFF00)
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 116 + Indx) = CType(CnfgInStr1Prm.DigIN12Str(1 + 2 * Indx), UInt16) And &HFF
        MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 116 + Indx) += ((CType(CnfgInStr1Prm.DigIN12Str(2 + 2 * Indx), UInt16) << 8) And &HFF00)
      Next Indx
      ' Rebuilds each pair's shared register at offsets 12, 33, 54, 75, 96 and 117, the same ones
      ' the decode reads. For example, DigIN01Str(20) = &H41 and DigIN02Str(0) = &H42 give &H4241.
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 10) = CType(CnfgInStr1Prm.DigIN01Str(20), UInt16) And &HFF
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 10) += ((CType(CnfgInStr1Prm.DigIN02Str(0), UInt16) << 8) And &HFF00)
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 21 + 10) = CType(CnfgInStr1Prm.DigIN03Str(20), UInt16) And &HFF
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 21 + 10) += ((CType(CnfgInStr1Prm.DigIN04Str(0), UInt16) << 8) And &HFF00)
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 42 + 10) = CType(CnfgInStr1Prm.DigIN05Str(20), UInt16) And &HFF
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 42 + 10) += ((CType(CnfgInStr1Prm.DigIN06Str(0), UInt16) << 8) And &HFF00)
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 63 + 10) = CType(CnfgInStr1Prm.DigIN07Str(20), UInt16) And &HFF
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 63 + 10) += ((CType(CnfgInStr1Prm.DigIN08Str(0), UInt16) << 8) And &HFF00)
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 84 + 10) = CType(CnfgInStr1Prm.DigIN09Str(20), UInt16) And &HFF
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 84 + 10) += ((CType(CnfgInStr1Prm.DigIN10Str(0), UInt16) << 8) And &HFF00)
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 105 + 10) = CType(CnfgInStr1Prm.DigIN11Str(20), UInt16) And &HFF
      MBVariable.MBWrRegBuf(WrStrtRegNum + 2 + 105 + 10) += ((CType(CnfgInStr1Prm.DigIN12Str(0), UInt16) << 8) And &HFF00)
      ' Check Sum
      ChkSum = 0
      ' The checksum loop is the same one used for the synchronization block. Here it covers all
      ' 126 packed string registers, offsets 2 to 127.
      For Indx = 2 To 128 - 1
        ChkSum += ((MBVariable.MBWrRegBuf(WrStrtRegNum + Indx) << 0) And &HFF)
        ChkSum += ((MBVariable.MBWrRegBuf(WrStrtRegNum + Indx) And &HFF00) >> 8)
      Next Indx
      ' Slot 12 belongs to this block. InitGetCnfgSynPrm writes slot 11.
      ChckSumBuf(12) = ChkSum

      InitGetCnfgInStr1Prm = 1
    Catch ex As Exception
      If (0) Then MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      InitGetCnfgInStr1Prm = 0
    End Try
  End Function
  ' -------------------------************-----------------------
  ' --- Cnfg Input 2 Parameters ----
  Private Function InitSetCnfgInStr2Prm() As Byte
    Try
      InitSetCnfgInStr2Prm = 0
      Dim RdStrtRegNum, Indx As Integer
      ' 96 * 16 = 1536, the block directly after the 1408 to 1535 block used by CnfgInStr1Prm.
      RdStrtRegNum = 96 * 16
      ' Block Init Mark
      CnfgInStr2Prm.BlockInitMark = MBVariable.MBRdRegBuf(RdStrtRegNum + 0)
      CnfgInStr2Prm.BlockChckSum = MBVariable.MBRdRegBuf(RdStrtRegNum + 1)
      ' The mark and checksum are stored in CnfgInStr2Prm before this check, so a rejected block
      ' still overwrites them.
      If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
        InitSetCnfgInStr2Prm = 0
        Exit Function
      End If
      ' Digital Inputs String Parameters
      For Indx = 0 To 10 - 1
        ' Low Byte is First
        CnfgInStr2Prm.DigIN13Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN13Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + Indx) >> 8) _
                                                     And &HFF), Byte)
        ' Uses the same pair layout as InitSetCnfgInStr1Prm for DigIN13Str to DigIN24Str. The
        ' second string of each pair starts one byte into the pair's eleventh register.
        CnfgInStr2Prm.DigIN14Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 11 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN14Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 11 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN15Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 21 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN15Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 21 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN16Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 32 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN16Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 32 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN17Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 42 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN17Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 42 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN18Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 53 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN18Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 53 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN19Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 63 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN19Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 63 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN20Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 74 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN20Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 74 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN21Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 84 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN21Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 84 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN22Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 95 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN22Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 95 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN23Str(0 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 105 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN23Str(1 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 105 + Indx) >> 8) _
                                                     And &HFF), Byte)
        CnfgInStr2Prm.DigIN24Str(1 + 2 * Indx) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 116 + Indx) And &HFF, Byte)
        CnfgInStr2Prm.DigIN24Str(2 + 2 * Indx) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 2 + 116 + Indx) >> 8) _
                                                     And &HFF), Byte)
      Next Indx
      ' The shared registers are again at offsets 12, 33, 54, 75, 96 and 117. Each gives its low
      ' byte to index 20 of the first string and its high byte to index 0 of the second.
      CnfgInStr2Prm.DigIN13Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 12) And &HFF, Byte)
      CnfgInStr2Prm.DigIN14Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 12) >> 8) And &HFF), Byte)
      CnfgInStr2Prm.DigIN15Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 33) And &HFF, Byte)
      CnfgInStr2Prm.DigIN16Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 33) >> 8) And &HFF), Byte)
      CnfgInStr2Prm.DigIN17Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 54) And &HFF, Byte)
      CnfgInStr2Prm.DigIN18Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 54) >> 8) And &HFF), Byte)
      CnfgInStr2Prm.DigIN19Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 75) And &HFF, Byte)
      CnfgInStr2Prm.DigIN20Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 75) >> 8) And &HFF), Byte)
      CnfgInStr2Prm.DigIN21Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 96) And &HFF, Byte)
      CnfgInStr2Prm.DigIN22Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 96) >> 8) And &HFF), Byte)
      CnfgInStr2Prm.DigIN23Str(20) = CType(MBVariable.MBRdRegBuf(RdStrtRegNum + 117) And &HFF, Byte)
      CnfgInStr2Prm.DigIN24Str(0) = CType(((MBVariable.MBRdRegBuf(RdStrtRegNum + 117) >> 8) And &HFF), Byte)

      ' Returns 1 only after every string in this block has been read. An exception from a short
      ' array falls through to the catch, which returns 0.
      InitSetCnfgInStr2Prm = 1
    Catch ex As Exception
      If (0) Then MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
      InitSetCnfgInStr2Prm = 0
    End Try
  End Function
End Class
End Namespace
