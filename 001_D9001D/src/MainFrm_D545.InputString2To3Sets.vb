' Converts two blocks of string parameters between the form's structures and 16-bit register
' buffers: one block for DigIN13Str to DigIN24Str and one for DigIN25Str to DigIN36Str. For each
' block, the Set function unpacks MBRdRegBuf into the structure. The Get function packs the
' structure into MBWrRegBuf and then sums the packed bytes into a slot of ChckSumBuf. Each block
' spans 128 registers: register 0 holds a mark that must equal 43690 before any string is touched,
' register 1 the checksum, and registers 2 to 127 twelve 21-byte strings stored two bytes per
' register, low byte first. Every function returns 1 on success and 0 otherwise.
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D545
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Holds DigIN13Str to DigIN24Str plus the mark and checksum for registers 1536 to 1663;
  ''' InitSetCnfgInStr2Prm fills it and InitGetCnfgInStr2Prm reads it back.
  ''' </summary>
  Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
  ''' <summary>
  ''' Holds DigIN25Str to DigIN36Str plus the mark and checksum for registers 1664 to 1791, handled
  ''' by the InStr3 pair of functions.
  ''' </summary>
  Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr

#Region "InStrPrm2Strctr"

  ''' <summary>
  ''' Fills CnfgInStr2Prm from MBRdRegBuf starting at register 1536. Strings are handled in pairs.
  ''' The first string takes bytes 0 to 19 from ten registers and byte 20 from the low half of a
  ''' shared register. The high half of that register is byte 0 of the second string, which then
  ''' takes bytes 1 to 20 from the next ten registers, so each pair uses 21 registers.
  ''' </summary>
  Private Function InitSetCnfgInStr2Prm() As Byte

    Try

      Dim SetCnfgInStr2PrmRetVal As Byte
      Dim i, ActPrmAddrOffset As Integer
      ' Base register of this block; the block is 128 registers long, so the next block starts at
      ' 1664.
      Const cPrmAddrOffset As Integer = 1536

      SetCnfgInStr2PrmRetVal = 0
      ActPrmAddrOffset = cPrmAddrOffset

      ' Mark and stored checksum are copied before the mark is tested, so a rejected block still
      ' overwrites these two fields while leaving the strings as they were.
      CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(ActPrmAddrOffset + 0)
      CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(ActPrmAddrOffset + 1)

      ' 43690 is the value the block must carry to count as initialized; InitGetCnfgInStr2Prm
      ' applies the same test before packing.
      If (CnfgInStr2Prm.BlockInitMark <> 43690) Then
        Return (SetCnfgInStr2PrmRetVal)
      End If

      ' Pair base registers are 2, 23, 44, 65, 86 and 107, each 21 apart. Example for the first
      ' pair at i = 9: register 11 gives DigIN13Str bytes 18 (low) and 19 (high), and register 22
      ' gives DigIN14Str bytes 19 (low) and 20 (high).
      For i = 0 To 9
        CnfgInStr2Prm.DigIN13Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 2 + i) And &HFF)
        CnfgInStr2Prm.DigIN13Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 2 + i) >> 8) And &HFF
        ' The second string of a pair is shifted by one byte index because its byte 0 sits in the
        ' shared register, so the low half goes to 2i+1 and the high half to 2i+2.
        CnfgInStr2Prm.DigIN14Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 13 + i) And &HFF)
        CnfgInStr2Prm.DigIN14Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 13 + i) >> 8) And &HFF

        CnfgInStr2Prm.DigIN15Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 23 + i) And &HFF)
        CnfgInStr2Prm.DigIN15Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 23 + i) >> 8) And &HFF
        CnfgInStr2Prm.DigIN16Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 34 + i) And &HFF)
        CnfgInStr2Prm.DigIN16Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 34 + i) >> 8) And &HFF

        CnfgInStr2Prm.DigIN17Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 44 + i) And &HFF)
        CnfgInStr2Prm.DigIN17Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 44 + i) >> 8) And &HFF
        CnfgInStr2Prm.DigIN18Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 55 + i) And &HFF)
        CnfgInStr2Prm.DigIN18Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 55 + i) >> 8) And &HFF

        CnfgInStr2Prm.DigIN19Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 65 + i) And &HFF)
        CnfgInStr2Prm.DigIN19Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 65 + i) >> 8) And &HFF
        CnfgInStr2Prm.DigIN20Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 76 + i) And &HFF)
        CnfgInStr2Prm.DigIN20Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 76 + i) >> 8) And &HFF

        CnfgInStr2Prm.DigIN21Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 86 + i) And &HFF)
        CnfgInStr2Prm.DigIN21Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 86 + i) >> 8) And &HFF
        CnfgInStr2Prm.DigIN22Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 97 + i) And &HFF)
        CnfgInStr2Prm.DigIN22Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 97 + i) >> 8) And &HFF

        CnfgInStr2Prm.DigIN23Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 107 + i) And &HFF)
        CnfgInStr2Prm.DigIN23Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 107 + i) >> 8) And &HFF
        CnfgInStr2Prm.DigIN24Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 118 + i) And &HFF)
        CnfgInStr2Prm.DigIN24Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 118 + i) >> 8) And &HFF
      Next

      ' Shared registers 12, 33, 54, 75, 96 and 117 sit between the two halves of each pair: the
      ' low byte ends the first string at index 20 and the high byte starts the second at index 0.
      CnfgInStr2Prm.DigIN13Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 12) And &HFF)
      CnfgInStr2Prm.DigIN14Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 12) >> 8) And &HFF

      CnfgInStr2Prm.DigIN15Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 33) And &HFF)
      CnfgInStr2Prm.DigIN16Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 33) >> 8) And &HFF

      CnfgInStr2Prm.DigIN17Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 54) And &HFF)
      CnfgInStr2Prm.DigIN18Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 54) >> 8) And &HFF

      CnfgInStr2Prm.DigIN19Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 75) And &HFF)
      CnfgInStr2Prm.DigIN20Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 75) >> 8) And &HFF

      CnfgInStr2Prm.DigIN21Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 96) And &HFF)
      CnfgInStr2Prm.DigIN22Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 96) >> 8) And &HFF

      CnfgInStr2Prm.DigIN23Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 117) And &HFF)
      CnfgInStr2Prm.DigIN24Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 117) >> 8) And &HFF

      ' Reached only when every string byte was copied without an exception.
      SetCnfgInStr2PrmRetVal = 1

      Return (SetCnfgInStr2PrmRetVal)

    Catch ex As Exception
      ' The message box in this branch never runs, so any exception, such as an index outside a
      ' buffer or array, is reported only through the 0 return, possibly with the structure partly
      ' updated.
      If False Then
        MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      End If
      InitSetCnfgInStr2Prm = 0
    End Try

  End Function

  ''' <summary>
  ''' Packs CnfgInStr2Prm into MBWrRegBuf at registers 1536 to 1663 using the same layout
  ''' InitSetCnfgInStr2Prm reads, then stores a byte-sum checksum in ChckSumBuf(13). Returns 0 when
  ''' the mark is not 43690 or an exception occurs.
  ''' </summary>
  Private Function InitGetCnfgInStr2Prm() As Byte

    Try
      Dim GetCnfgInStr2PrmRetVal As Byte
      Dim i, ActPrmAddrOffset As Integer
      Dim TmpUInt16 As UShort
      Const cPrmAddrOffset As Integer = 1536

      GetCnfgInStr2PrmRetVal = 0
      ActPrmAddrOffset = cPrmAddrOffset

      ' The mark is written even when it fails the test below, and register 1 is set to 0 here;
      ' the computed sum goes to ChckSumBuf rather than into the block.
      MBWrRegBuf(ActPrmAddrOffset + 0) = CnfgInStr2Prm.BlockInitMark
      MBWrRegBuf(ActPrmAddrOffset + 1) = 0


      ' With a wrong mark, only registers 0 and 1 have been written and ChckSumBuf(13) keeps its
      ' previous value.
      If CnfgInStr2Prm.BlockInitMark <> 43690 Then
        Return (GetCnfgInStr2PrmRetVal)
      End If

      For i = 0 To 9
        ' Assigning the low byte and then adding the high byte gives the same result as an OR
        ' because the two masks never overlap. CUShort widens the byte first so the shift by 8
        ' lands in bits 8 to 15 of a 16-bit value. Example: bytes 65 and 66 give 66 * 256 + 65 =
        ' 16961.
        MBWrRegBuf(ActPrmAddrOffset + 2 + i) = (CnfgInStr2Prm.DigIN13Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 2 + i) += ((CUShort(CnfgInStr2Prm.DigIN13Str(2 * i + 1)) << 8) And &HFF00US)
        ' The second string again uses indices 2i+1 and 2i+2, mirroring the read side so that a
        ' Set after a Get brings back every byte.
        MBWrRegBuf(ActPrmAddrOffset + 13 + i) = (CnfgInStr2Prm.DigIN14Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 13 + i) += ((CUShort(CnfgInStr2Prm.DigIN14Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 23 + i) = (CnfgInStr2Prm.DigIN15Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 23 + i) += ((CUShort(CnfgInStr2Prm.DigIN15Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 34 + i) = (CnfgInStr2Prm.DigIN16Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 34 + i) += ((CUShort(CnfgInStr2Prm.DigIN16Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 44 + i) = (CnfgInStr2Prm.DigIN17Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 44 + i) += ((CUShort(CnfgInStr2Prm.DigIN17Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 55 + i) = (CnfgInStr2Prm.DigIN18Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 55 + i) += ((CUShort(CnfgInStr2Prm.DigIN18Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 65 + i) = (CnfgInStr2Prm.DigIN19Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 65 + i) += ((CUShort(CnfgInStr2Prm.DigIN19Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 76 + i) = (CnfgInStr2Prm.DigIN20Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 76 + i) += ((CUShort(CnfgInStr2Prm.DigIN20Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 86 + i) = (CnfgInStr2Prm.DigIN21Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 86 + i) += ((CUShort(CnfgInStr2Prm.DigIN21Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 97 + i) = (CnfgInStr2Prm.DigIN22Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 97 + i) += ((CUShort(CnfgInStr2Prm.DigIN22Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 107 + i) = (CnfgInStr2Prm.DigIN23Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 107 + i) += ((CUShort(CnfgInStr2Prm.DigIN23Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 118 + i) = (CnfgInStr2Prm.DigIN24Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 118 + i) += ((CUShort(CnfgInStr2Prm.DigIN24Str(2 * i + 2)) << 8) And &HFF00US)
      Next

      ' Shared registers join the last byte of one string (low) with the first byte of the next
      ' (high), matching registers 12, 33, 54, 75, 96 and 117 on the read side.
      MBWrRegBuf(ActPrmAddrOffset + 12) = (CnfgInStr2Prm.DigIN13Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 12) += ((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 33) = (CnfgInStr2Prm.DigIN15Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 33) += ((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 54) = (CnfgInStr2Prm.DigIN17Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 54) += ((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 75) = (CnfgInStr2Prm.DigIN19Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 75) += ((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 96) = (CnfgInStr2Prm.DigIN21Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 96) += ((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 117) = (CnfgInStr2Prm.DigIN23Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 117) += ((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00US)


      '---------------------     CheckSum Calculation   ------------------------------
      TmpUInt16 = 0
      ' Sums both bytes of each of the 126 data registers 2 to 127, leaving out the mark and
      ' checksum registers. The largest possible total is 252 bytes times 255, which is 64260 and
      ' still fits in the UShort accumulator. Example: a register holding 16961 contributes 65 +
      ' 66 = 131.
      For i = 2 To 127
        'Calculate and add the CheckSum of 16-bit array
        TmpUInt16 = TmpUInt16 + (MBWrRegBuf(ActPrmAddrOffset + i) And &HFF) + (MBWrRegBuf(ActPrmAddrOffset + i) >> 8)
      Next
      ' Slot 13 of ChckSumBuf belongs to this block; the InStr3 block uses slot 14.
      ChckSumBuf(13) = TmpUInt16
      GetCnfgInStr2PrmRetVal = 1

      Return (GetCnfgInStr2PrmRetVal)

    Catch ex As Exception
      ' Failures return 0 silently because this branch never runs; MBWrRegBuf may be left partly
      ' written.
      If False Then
        MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      End If
      Return 0
    End Try

  End Function


#End Region
#Region "InStrPrm3Strctr"

  ''' <summary>
  ''' Applies the same unpacking as InitSetCnfgInStr2Prm to registers 1664 to 1791 and strings
  ''' DigIN25Str to DigIN36Str; returns 1 only when the mark is 43690 and all bytes were copied.
  ''' </summary>
  Private Function InitSetCnfgInStr3Prm() As Byte

    Try
      Dim SetCnfgInStr3PrmRetVal As Byte
      Dim i, ActPrmAddrOffset As Integer
      ' 1664 is 1536 plus the 128-register length of the previous block, so the two blocks sit
      ' back to back.
      Const cPrmAddrOffset As Integer = 1664

      SetCnfgInStr3PrmRetVal = 0
      ActPrmAddrOffset = cPrmAddrOffset

      ' As in block 2, a wrong mark still overwrites the mark and checksum fields but no string
      ' bytes.
      CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(ActPrmAddrOffset + 0)
      CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(ActPrmAddrOffset + 1)

      If (CnfgInStr3Prm.BlockInitMark <> 43690) Then
        Return (SetCnfgInStr3PrmRetVal)
      End If

      ' Relative register offsets match block 2 exactly; for example, DigIN27Str byte 0 comes from
      ' the low half of register 1664 + 23 = 1687.
      For i = 0 To 9
        CnfgInStr3Prm.DigIN25Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 2 + i) And &HFF)
        CnfgInStr3Prm.DigIN25Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 2 + i) >> 8) And &HFF
        CnfgInStr3Prm.DigIN26Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 13 + i) And &HFF)
        CnfgInStr3Prm.DigIN26Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 13 + i) >> 8) And &HFF

        CnfgInStr3Prm.DigIN27Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 23 + i) And &HFF)
        CnfgInStr3Prm.DigIN27Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 23 + i) >> 8) And &HFF
        CnfgInStr3Prm.DigIN28Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 34 + i) And &HFF)
        CnfgInStr3Prm.DigIN28Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 34 + i) >> 8) And &HFF

        CnfgInStr3Prm.DigIN29Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 44 + i) And &HFF)
        CnfgInStr3Prm.DigIN29Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 44 + i) >> 8) And &HFF
        CnfgInStr3Prm.DigIN30Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 55 + i) And &HFF)
        CnfgInStr3Prm.DigIN30Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 55 + i) >> 8) And &HFF

        CnfgInStr3Prm.DigIN31Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 65 + i) And &HFF)
        CnfgInStr3Prm.DigIN31Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 65 + i) >> 8) And &HFF
        CnfgInStr3Prm.DigIN32Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 76 + i) And &HFF)
        CnfgInStr3Prm.DigIN32Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 76 + i) >> 8) And &HFF

        CnfgInStr3Prm.DigIN33Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 86 + i) And &HFF)
        CnfgInStr3Prm.DigIN33Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 86 + i) >> 8) And &HFF
        CnfgInStr3Prm.DigIN34Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 97 + i) And &HFF)
        CnfgInStr3Prm.DigIN34Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 97 + i) >> 8) And &HFF

        CnfgInStr3Prm.DigIN35Str(2 * i) = (MBRdRegBuf(ActPrmAddrOffset + 107 + i) And &HFF)
        CnfgInStr3Prm.DigIN35Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 107 + i) >> 8) And &HFF
        CnfgInStr3Prm.DigIN36Str(2 * i + 1) = (MBRdRegBuf(ActPrmAddrOffset + 118 + i) And &HFF)
        CnfgInStr3Prm.DigIN36Str(2 * i + 2) = (MBRdRegBuf(ActPrmAddrOffset + 118 + i) >> 8) And &HFF
      Next

      ' Shared registers pair DigIN25Str(20) with DigIN26Str(0), DigIN27Str(20) with
      ' DigIN28Str(0), and so on through DigIN35Str(20) with DigIN36Str(0).
      CnfgInStr3Prm.DigIN25Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 12) And &HFF)
      CnfgInStr3Prm.DigIN26Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 12) >> 8) And &HFF

      CnfgInStr3Prm.DigIN27Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 33) And &HFF)
      CnfgInStr3Prm.DigIN28Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 33) >> 8) And &HFF

      CnfgInStr3Prm.DigIN29Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 54) And &HFF)
      CnfgInStr3Prm.DigIN30Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 54) >> 8) And &HFF

      CnfgInStr3Prm.DigIN31Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 75) And &HFF)
      CnfgInStr3Prm.DigIN32Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 75) >> 8) And &HFF

      CnfgInStr3Prm.DigIN33Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 96) And &HFF)
      CnfgInStr3Prm.DigIN34Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 96) >> 8) And &HFF

      CnfgInStr3Prm.DigIN35Str(20) = (MBRdRegBuf(ActPrmAddrOffset + 117) And &HFF)
      CnfgInStr3Prm.DigIN36Str(0) = (MBRdRegBuf(ActPrmAddrOffset + 117) >> 8) And &HFF

      SetCnfgInStr3PrmRetVal = 1

      Return (SetCnfgInStr3PrmRetVal)

    Catch ex As Exception
      ' Any exception returns 0 without a message, and the structure may be partly filled.
      If False Then
        MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      End If
      InitSetCnfgInStr3Prm = 0
    End Try

  End Function

  ''' <summary>
  ''' Mirrors InitSetCnfgInStr3Prm: packs CnfgInStr3Prm into MBWrRegBuf from register 1664 and
  ''' records the byte sum in ChckSumBuf(14).
  ''' </summary>
  Private Function InitGetCnfgInStr3Prm() As Byte

    Try
      Dim GetCnfgInStr3PrmRetVal As Byte
      Dim i, ActPrmAddrOffset As Integer
      Dim TmpUInt16 As UShort
      Const cPrmAddrOffset As Integer = 1664

      GetCnfgInStr3PrmRetVal = 0
      ActPrmAddrOffset = cPrmAddrOffset

      ' Register 0 gets the mark and register 1 gets 0 before the mark test, so even a rejected
      ' block changes these two registers.
      MBWrRegBuf(ActPrmAddrOffset + 0) = CnfgInStr3Prm.BlockInitMark
      MBWrRegBuf(ActPrmAddrOffset + 1) = 0

      If CnfgInStr3Prm.BlockInitMark <> 43690 Then
        Return (GetCnfgInStr3PrmRetVal)
      End If

      For i = 0 To 9
        ' The low byte comes from index 2i and the high byte from 2i+1, shifted into bits 8 to 15;
        ' for example, i = 0 writes DigIN25Str(0) and DigIN25Str(1) to register 1666.
        MBWrRegBuf(ActPrmAddrOffset + 2 + i) = (CnfgInStr3Prm.DigIN25Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 2 + i) += ((CUShort(CnfgInStr3Prm.DigIN25Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 13 + i) = (CnfgInStr3Prm.DigIN26Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 13 + i) += ((CUShort(CnfgInStr3Prm.DigIN26Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 23 + i) = (CnfgInStr3Prm.DigIN27Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 23 + i) += ((CUShort(CnfgInStr3Prm.DigIN27Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 34 + i) = (CnfgInStr3Prm.DigIN28Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 34 + i) += ((CUShort(CnfgInStr3Prm.DigIN28Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 44 + i) = (CnfgInStr3Prm.DigIN29Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 44 + i) += ((CUShort(CnfgInStr3Prm.DigIN29Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 55 + i) = (CnfgInStr3Prm.DigIN30Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 55 + i) += ((CUShort(CnfgInStr3Prm.DigIN30Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 65 + i) = (CnfgInStr3Prm.DigIN31Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 65 + i) += ((CUShort(CnfgInStr3Prm.DigIN31Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 76 + i) = (CnfgInStr3Prm.DigIN32Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 76 + i) += ((CUShort(CnfgInStr3Prm.DigIN32Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 86 + i) = (CnfgInStr3Prm.DigIN33Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 86 + i) += ((CUShort(CnfgInStr3Prm.DigIN33Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 97 + i) = (CnfgInStr3Prm.DigIN34Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 97 + i) += ((CUShort(CnfgInStr3Prm.DigIN34Str(2 * i + 2)) << 8) And &HFF00US)

        MBWrRegBuf(ActPrmAddrOffset + 107 + i) = (CnfgInStr3Prm.DigIN35Str(2 * i) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 107 + i) += ((CUShort(CnfgInStr3Prm.DigIN35Str(2 * i + 1)) << 8) And &HFF00US)
        MBWrRegBuf(ActPrmAddrOffset + 118 + i) = (CnfgInStr3Prm.DigIN36Str(2 * i + 1) And &HFFUS)
        MBWrRegBuf(ActPrmAddrOffset + 118 + i) += ((CUShort(CnfgInStr3Prm.DigIN36Str(2 * i + 2)) << 8) And &HFF00US)
      Next

      ' Shared registers are written after the loop and before the checksum, which must see every
      ' register from 2 to 127 already packed.
      MBWrRegBuf(ActPrmAddrOffset + 12) = (CnfgInStr3Prm.DigIN25Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 12) += ((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 33) = (CnfgInStr3Prm.DigIN27Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 33) += ((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 54) = (CnfgInStr3Prm.DigIN29Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 54) += ((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 75) = (CnfgInStr3Prm.DigIN31Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 75) += ((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 96) = (CnfgInStr3Prm.DigIN33Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 96) += ((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00US)

      MBWrRegBuf(ActPrmAddrOffset + 117) = (CnfgInStr3Prm.DigIN35Str(20) And &HFFUS)
      MBWrRegBuf(ActPrmAddrOffset + 117) += ((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00US)

      '---------------------     CheckSum Calculation   ------------------------------
      TmpUInt16 = 0
      ' The same 64260 ceiling as in block 2 keeps this UShort sum from overflowing.
      For i = 2 To 127
        'Calculate and add the CheckSum of 16-bit array
        TmpUInt16 = TmpUInt16 + (MBWrRegBuf(ActPrmAddrOffset + i) And &HFF) + (MBWrRegBuf(ActPrmAddrOffset + i) >> 8)
      Next
      ' ChckSumBuf(14) gets a fresh value only on the path that returns 1.
      ChckSumBuf(14) = TmpUInt16

      GetCnfgInStr3PrmRetVal = 1

      Return (GetCnfgInStr3PrmRetVal)

    Catch ex As Exception
      ' Failures return 0 silently, and registers already written stay in MBWrRegBuf.
      If False Then
        MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      End If
      Return 0
    End Try

  End Function

#End Region

End Class
End Namespace
