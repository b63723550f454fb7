' Copies configuration structures to and from 128-register blocks of the 16-bit register buffers.
' The InitGet functions pack a structure into MBWrRegBuf and record a byte-sum checksum in
' ChckSumBuf, and the InitSet functions unpack MBRdRegBuf into a structure. Every block has the
' same frame: register 0 holds the marker &HAAAA, register 1 is the checksum slot, registers 2 to
' 17 are the D area and 120 to 127 the bit parameters, with S values or strings packed two bytes
' per register between them. Blocks sit at offsets 0 (calibration and program), 128 (electronic),
' 256 (engineering) and 384 (extra). Each function returns 1 on success, and 0 on a wrong marker
' or a caught exception.
Namespace D9001D
Partial Public Class MainFrm_D500
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Calibration values that InitGetCnfgCalibPrm packs into registers 0 to 127; no function here
  ''' unpacks them.
  ''' </summary>
  Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
  ''' <summary>
  ''' Engineering values exchanged with the block at register offset 256 by InitSetCnfgEngPrm and
  ''' InitGetCnfgEngPrm.
  ''' </summary>
  Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr


#Region "Calibration Parameters"
  'Write Calibration Coefficient Buffer to Nio
  Private Function InitGetCnfgCalibPrm() As Byte

    Dim Ret As Byte
    Dim ChckSum As UInt16
    Dim Indx As Integer
    Dim WrIndx As Integer

    Try
      Ret = 0
      WrIndx = 0

      ' The marker is copied even when it is wrong, so a rejected block still changes registers 0
      ' and 1. Register 1 is written as 0 rather than the checksum; the computed sum goes only to
      ' ChckSumBuf(0).
      MBWrRegBuf(WrIndx + 0) = CnfgCalibPrm.BlockInitMark
      MBWrRegBuf(WrIndx + 1) = 0

      ' Any marker other than &HAAAA returns 0 here, leaving registers 2 to 127 as they were.
      If CnfgCalibPrm.BlockInitMark <> &HAAAA Then Return Ret

      'Store D-Parameters
      For Indx = 0 To 7
        ' Each 32-bit D value takes two registers, high word first: Indx 0 fills registers 2 and
        ' 3, and Indx 7 fills 16 and 17. For example, &H00012345 is stored as &H0001 then &H2345.
        MBWrRegBuf(WrIndx + 2 + Indx * 2) = (CnfgCalibPrm.DRegParam(Indx) >> 16) And &HFFFF
        MBWrRegBuf(WrIndx + 3 + Indx * 2) = (CnfgCalibPrm.DRegParam(Indx)) And &HFFFF
      Next

      'Store S-Parameters
      For Indx = 0 To 101
        ' The 102 S values fill registers 18 to 119 one per register, so this block has no string
        ' area.
        MBWrRegBuf(WrIndx + 18 + Indx) = CnfgCalibPrm.SRegParam(Indx)
      Next

      'Store B-Parameters
      For Indx = 0 To 7
        MBWrRegBuf(WrIndx + 120 + Indx) = CnfgCalibPrm.BitParam(Indx)
      Next

      'Now calculate the Checksum
      ChckSum = 0
      ' Sums the low and high byte of every register from 2 to 127, which leaves out the marker
      ' and the checksum slot; a register holding &H1234 adds &H12 + &H34 = 70. The 126 registers
      ' add at most 126 * 510 = 64260, which fits in UInt16 without overflow.
      For Indx = 2 To 127
        ChckSum += CUShort(MBWrRegBuf(WrIndx + Indx) And &HFF)
        ChckSum += CUShort((MBWrRegBuf(WrIndx + Indx) >> 8) And &HFF)
      Next

      'Store Calculated Checksum to Database
      ChckSumBuf(0) = ChckSum

      Ret = 1

      Return Ret

    Catch ex As Exception
      ' Any exception returns 0, and registers already written keep their new values. The message
      ' appears only when DEBUG_VS2008 is set.
      If DEBUG_VS2008 = True Then MsgBox("InitGetCnfgCalibPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

#End Region

#Region "Program Parameters"
  'Read Program Parameters Buffer from Nio
  Private Function InitSetCnfgPrgPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim RdIndx As Integer

    Try
      Ret = 0
      RdIndx = 0

      ' The stored checksum is copied as it is; it is not recomputed or compared here.
      CnfgPrgPrm.BlockInitMark = MBRdRegBuf(RdIndx + 0)
      CnfgPrgPrm.BlockChckSum = MBRdRegBuf(RdIndx + 1)

      ' A wrong marker returns 0 after the marker and checksum fields are already overwritten,
      ' while every other field keeps its earlier value.
      If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Return Ret

      'D-Parameters Config Block
      For Indx = 0 To 2
        ' Rebuilds each 32-bit D value from a high and low register pair, the inverse of the
        ' packing in InitGetCnfgPrgPrm; the three values use registers 2 to 7.
        CnfgPrgPrm.DRegParam(Indx) = CUInt(MBRdRegBuf(RdIndx + 2 + Indx * 2)) * 65536 + CUInt(MBRdRegBuf(RdIndx + 3 + Indx * 2))
      Next

      'W-Parameters Config Block
      For Indx = 0 To 9
        ' Ten W values occupy registers 8 to 17, the rest of the D area.
        CnfgPrgPrm.WRegParam(Indx) = CInt(MBRdRegBuf(RdIndx + 8 + Indx))
      Next

      'S-Parameters Config Block
      For Indx = 0 To 59
        CnfgPrgPrm.SRegParam(Indx) = CInt(MBRdRegBuf(RdIndx + 18 + Indx))
      Next

      ' Two 21-byte arrays share registers 78 to 98, low byte first. For Indx 3, register 81 gives
      ' RbwSrvrAddr1 bytes 6 and 7, and register 92 gives RbwSrvrAddr2 bytes 7 and 8.
      For Indx = 0 To 9
        CnfgPrgPrm.RbwSrvrAddr1(2 * Indx) = CByte(MBRdRegBuf(RdIndx + 78 + Indx) And &HFF)
        CnfgPrgPrm.RbwSrvrAddr1(2 * Indx + 1) = CByte((CUShort(MBRdRegBuf(RdIndx + 78 + Indx) >> 8)) And &HFF)
        CnfgPrgPrm.RbwSrvrAddr2(2 * Indx + 1) = CByte(MBRdRegBuf(RdIndx + 89 + Indx) And &HFF)
        CnfgPrgPrm.RbwSrvrAddr2(2 * Indx + 2) = CByte((CUShort(MBRdRegBuf(RdIndx + 89 + Indx) >> 8)) And &HFF)
      Next

      ' Register 88 straddles the two arrays: its low byte ends RbwSrvrAddr1 at index 20 and its
      ' high byte starts RbwSrvrAddr2 at index 0, which is why the loop fills the second array
      ' from odd indexes.
      CnfgPrgPrm.RbwSrvrAddr1(20) = CByte(MBRdRegBuf(RdIndx + 88) And &HFF)
      CnfgPrgPrm.RbwSrvrAddr2(0) = CByte((CUShort(MBRdRegBuf(RdIndx + 88) >> 8)) And &HFF)

      'SNTP Server addresses
      'Block S
      For Indx = 0 To 9
        ' Same layout in registers 99 to 119, with register 109 holding SNTPAddr1(20) and
        ' SNTPAddr2(0).
        CnfgPrgPrm.SNTPAddr1(2 * Indx) = CByte(MBRdRegBuf(RdIndx + 99 + Indx) And &HFF)
        CnfgPrgPrm.SNTPAddr1(2 * Indx + 1) = CByte((CUShort(MBRdRegBuf(RdIndx + 99 + Indx) >> 8)) And &HFF)
        CnfgPrgPrm.SNTPAddr2(2 * Indx + 1) = CByte(MBRdRegBuf(RdIndx + 110 + Indx) And &HFF)
        CnfgPrgPrm.SNTPAddr2(2 * Indx + 2) = CByte((CUShort(MBRdRegBuf(RdIndx + 110 + Indx) >> 8)) And &HFF)
      Next

      CnfgPrgPrm.SNTPAddr1(20) = CByte(MBRdRegBuf(RdIndx + 109) And &HFF)
      CnfgPrgPrm.SNTPAddr2(0) = CByte((CUShort(MBRdRegBuf(RdIndx + 109) >> 8)) And &HFF)

      For Indx = 0 To 7
        ' Bit parameters are copied whole, one register each, from registers 120 to 127.
        CnfgPrgPrm.BitParam(Indx) = MBRdRegBuf(RdIndx + 120 + Indx)
      Next

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitSetCnfgPrgPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

  'Write Program Parameters Buffer to Nio
  Private Function InitGetCnfgPrgPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim WrIndx As Integer
    Dim ChckSum As UInt16

    Try
      Ret = 0
      WrIndx = 0

      ' Uses the same registers 0 to 127 as InitGetCnfgCalibPrm, so whichever runs later
      ' overwrites the other's block in MBWrRegBuf.
      MBWrRegBuf(WrIndx + 0) = CnfgPrgPrm.BlockInitMark
      MBWrRegBuf(WrIndx + 1) = 0

      If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Return Ret

      'BLOCK D
      For Indx = 0 To 2
        ' Splits each D value into its high and then low 16 bits for registers 2 to 7; registers 8
        ' to 17 go to the W values.
        MBWrRegBuf(WrIndx + 2 + Indx * 2) = (CnfgPrgPrm.DRegParam(Indx) >> 16) And &HFFFF
        MBWrRegBuf(WrIndx + 3 + Indx * 2) = (CnfgPrgPrm.DRegParam(Indx)) And &HFFFF
      Next

      'BLOCK W
      For Indx = 0 To 9
        MBWrRegBuf(WrIndx + 8 + Indx) = CnfgPrgPrm.WRegParam(Indx)
      Next

      'BLOCK S
      For Indx = 0 To 59
        MBWrRegBuf(WrIndx + 18 + Indx) = CnfgPrgPrm.SRegParam(Indx)
      Next

      'Remote Software addresses
      'Block S
      For Indx = 0 To 9
        ' Each register gets the even-index byte in its low half and the next byte in its high
        ' half. The And &HFF00 after the shift keeps the upper byte clear of the lower one, so the
        ' += acts like a bitwise OR.
        MBWrRegBuf(WrIndx + 78 + Indx) = CnfgPrgPrm.RbwSrvrAddr1(2 * Indx) And &HFF
        MBWrRegBuf(WrIndx + 78 + Indx) += (CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * Indx + 1)) << 8) And &HFF00
        MBWrRegBuf(WrIndx + 89 + Indx) = CnfgPrgPrm.RbwSrvrAddr2(2 * Indx + 1) And &HFF
        MBWrRegBuf(WrIndx + 89 + Indx) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * Indx + 2)) << 8) And &HFF00
      Next

      ' Register 88 joins the last byte of RbwSrvrAddr1 with the first byte of RbwSrvrAddr2,
      ' matching the split that InitSetCnfgPrgPrm reads back.
      MBWrRegBuf(WrIndx + 88) = CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF
      MBWrRegBuf(WrIndx + 88) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00

      'SNTP Server addresses
      'Block S
      For Indx = 0 To 9
        MBWrRegBuf(WrIndx + 99 + Indx) = CnfgPrgPrm.SNTPAddr1(2 * Indx) And &HFF
        MBWrRegBuf(WrIndx + 99 + Indx) += (CUShort(CnfgPrgPrm.SNTPAddr1(2 * Indx + 1)) << 8) And &HFF00
        MBWrRegBuf(WrIndx + 110 + Indx) = CnfgPrgPrm.SNTPAddr2(2 * Indx + 1) And &HFF
        MBWrRegBuf(WrIndx + 110 + Indx) += (CUShort(CnfgPrgPrm.SNTPAddr2(2 * Indx + 2)) << 8) And &HFF00
      Next

      ' As with register 88, register 109 joins SNTPAddr1(20) and SNTPAddr2(0).
      MBWrRegBuf(WrIndx + 109) = CnfgPrgPrm.SNTPAddr1(20) And &HFF
      MBWrRegBuf(WrIndx + 109) += (CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00

      For Indx = 0 To 7
        MBWrRegBuf(WrIndx + 120 + Indx) = CnfgPrgPrm.BitParam(Indx)
      Next


      'Now calculate the Checksum
      ChckSum = 0
      ' Same byte sum as the calibration block, stored in ChckSumBuf(1) rather than in register 1.
      For Indx = 2 To 127
        ChckSum += (MBWrRegBuf(WrIndx + Indx) And &HFF) + CUShort((MBWrRegBuf(WrIndx + Indx) >> 8) And &HFF)
      Next

      'Save calculated Checksum to Database
      ChckSumBuf(1) = ChckSum

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitGetCnfgPrgPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

#End Region

#Region "Electronic data Parameters"

  'Read Conig Electronic data Parameters from Nio
  Private Function InitSetCnfgElcPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim RdIndx As Integer

    Try
      Ret = 0
      ' The electronic block starts at register 128, so every offset below is relative to it;
      ' register 130 holds the first D value.
      RdIndx = 1 * 128

      CnfgElcPrm.BlockInitMark = MBRdRegBuf(RdIndx + 0)
      CnfgElcPrm.BlockChckSum = MBRdRegBuf(RdIndx + 1)

      If CnfgElcPrm.BlockInitMark <> &HAAAA Then Return Ret

      'BLOCK D
      For Indx = 0 To 15
        ' Unlike the program block, the D values here are 16 single registers, 2 to 17, with no
        ' high word.
        CnfgElcPrm.DRegParam(Indx) = CInt(MBRdRegBuf(RdIndx + 2 + Indx))
      Next

      'BLOCK S
      For Indx = 0 To 59
        CnfgElcPrm.SRegParam(Indx) = MBRdRegBuf(RdIndx + 18 + Indx)
      Next

      'Send Server addresses
      For Indx = 0 To 9
        ' Four 21-byte arrays are unpacked in pairs. Server names come from registers 78 to 98,
        ' and account name and password from 99 to 119; each pair is split across register 88 or
        ' 109.
        CnfgElcPrm.EMailServerName1(2 * Indx) = CByte(MBRdRegBuf(RdIndx + 78 + Indx) And &HFF)
        CnfgElcPrm.EMailServerName1(2 * Indx + 1) = CByte((CUShort(MBRdRegBuf(RdIndx + 78 + Indx) >> 8)) And &HFF)
        CnfgElcPrm.EMailServerName2(2 * Indx + 1) = CByte(MBRdRegBuf(RdIndx + 89 + Indx) And &HFF)
        CnfgElcPrm.EMailServerName2(2 * Indx + 2) = CByte((CUShort(MBRdRegBuf(RdIndx + 89 + Indx) >> 8)) And &HFF)
        CnfgElcPrm.EMailAccntName(2 * Indx) = CByte(MBRdRegBuf(RdIndx + 99 + Indx) And &HFF)
        CnfgElcPrm.EMailAccntName(2 * Indx + 1) = CByte((CUShort(MBRdRegBuf(RdIndx + 99 + Indx) >> 8)) And &HFF)
        CnfgElcPrm.EMailPswrd(2 * Indx + 1) = CByte(MBRdRegBuf(RdIndx + 110 + Indx) And &HFF)
        CnfgElcPrm.EMailPswrd(2 * Indx + 2) = CByte((CUShort(MBRdRegBuf(RdIndx + 110 + Indx) >> 8)) And &HFF)
      Next

      CnfgElcPrm.EMailServerName1(20) = CByte(MBRdRegBuf(RdIndx + 88) And &HFF)
      CnfgElcPrm.EMailServerName2(0) = CByte((CUShort(MBRdRegBuf(RdIndx + 88) >> 8)) And &HFF)
      CnfgElcPrm.EMailAccntName(20) = CByte(MBRdRegBuf(RdIndx + 109) And &HFF)
      CnfgElcPrm.EMailPswrd(0) = CByte((CUShort(MBRdRegBuf(RdIndx + 109) >> 8)) And &HFF)

      'BLOCK B
      For Indx = 0 To 7
        CnfgElcPrm.BitParam(Indx) = MBRdRegBuf(RdIndx + 120 + Indx)
      Next

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitSetCnfgElcPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

  'Write Config Electronic data Parameters to Nio
  Private Function InitGetCnfgElcPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim WrIndx As Integer
    Dim ChckSum As UInt16

    Try
      Ret = 0
      WrIndx = 1 * 128

      ' Writes registers 128 to 255, zeroes register 129 and later sends the checksum to
      ' ChckSumBuf(2).
      MBWrRegBuf(WrIndx + 0) = CnfgElcPrm.BlockInitMark
      MBWrRegBuf(WrIndx + 1) = 0

      If CnfgElcPrm.BlockInitMark <> &HAAAA Then Return Ret

      'BLOCK D
      For Indx = 0 To 15
        MBWrRegBuf(WrIndx + 2 + Indx) = CnfgElcPrm.DRegParam(Indx)
      Next

      'BLOCK S
      For Indx = 0 To 59
        MBWrRegBuf(WrIndx + 18 + Indx) = CnfgElcPrm.SRegParam(Indx)
      Next

      'Send Server addresses
      For Indx = 0 To 9
        ' Packs the four byte arrays exactly as InitSetCnfgElcPrm unpacks them, two bytes per
        ' register, low byte first.
        MBWrRegBuf(WrIndx + 78 + Indx) = CnfgElcPrm.EMailServerName1(2 * Indx) And &HFF
        MBWrRegBuf(WrIndx + 78 + Indx) += (CUShort(CnfgElcPrm.EMailServerName1(2 * Indx + 1)) << 8) And &HFF00
        MBWrRegBuf(WrIndx + 89 + Indx) = CnfgElcPrm.EMailServerName2(2 * Indx + 1) And &HFF
        MBWrRegBuf(WrIndx + 89 + Indx) += (CUShort(CnfgElcPrm.EMailServerName2(2 * Indx + 2)) << 8) And &HFF00
        MBWrRegBuf(WrIndx + 99 + Indx) = CnfgElcPrm.EMailAccntName(2 * Indx) And &HFF
        MBWrRegBuf(WrIndx + 99 + Indx) += (CUShort(CnfgElcPrm.EMailAccntName(2 * Indx + 1)) << 8) And &HFF00
        MBWrRegBuf(WrIndx + 110 + Indx) = CnfgElcPrm.EMailPswrd(2 * Indx + 1) And &HFF
        MBWrRegBuf(WrIndx + 110 + Indx) += (CUShort(CnfgElcPrm.EMailPswrd(2 * Indx + 2)) << 8) And &HFF00
      Next

      MBWrRegBuf(WrIndx + 88) = CnfgElcPrm.EMailServerName1(20) And &HFF
      MBWrRegBuf(WrIndx + 88) += (CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00

      MBWrRegBuf(WrIndx + 109) = CnfgElcPrm.EMailAccntName(20) And &HFF
      MBWrRegBuf(WrIndx + 109) += (CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00

      'BLOCK B
      For Indx = 0 To 7
        MBWrRegBuf(WrIndx + 120 + Indx) = CnfgElcPrm.BitParam(Indx)
      Next


      'Now calculate the Checksum
      ChckSum = 0
      ' Indexes 2 to 127 are relative to WrIndx, so registers 130 to 255 are summed.
      For Indx = 2 To 127
        ChckSum += CUShort(MBWrRegBuf(WrIndx + Indx) And &HFF)
        ChckSum += CUShort((MBWrRegBuf(WrIndx + Indx) >> 8) And &HFF)
      Next

      'Save Calculated checksum to database
      ChckSumBuf(2) = ChckSum

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitGetCnfgElcPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

#End Region

#Region "Engineering Parameters"
  'Read Engineer Config Parameters from Nio
  Private Function InitSetCnfgEngPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim RdIndx As Integer

    Try
      Ret = 0
      ' The engineering block occupies registers 256 to 383.
      RdIndx = 2 * 128

      CnfgEngPrm.BlockInitMark = MBRdRegBuf(RdIndx + 0)
      CnfgEngPrm.BlockChckSum = MBRdRegBuf(RdIndx + 1)

      If CnfgEngPrm.BlockInitMark <> &HAAAA Then Return Ret

      'BLOCK D
      For Indx = 0 To 15
        CnfgEngPrm.DRegParam(Indx) = CInt(MBRdRegBuf(RdIndx + 2 + Indx))
      Next

      'BLOCK S
      For Indx = 0 To 101
        ' The 102 S values reach register 119 of the block, so, as in the calibration block, there
        ' is no string area.
        CnfgEngPrm.SRegParam(Indx) = CInt(MBRdRegBuf(RdIndx + 18 + Indx))
      Next

      'BLOCK B
      For Indx = 0 To 7
        CnfgEngPrm.BitParam(Indx) = MBRdRegBuf(RdIndx + 120 + Indx)
      Next

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitSetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function
  'Write Engineer Config Parameters to Nio
  Private Function InitGetCnfgEngPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim WrIndx As Integer
    Dim ChckSum As UInt16

    Try
      Ret = 0
      ' Writes registers 256 to 383 and records their byte sum in ChckSumBuf(3).
      WrIndx = 2 * 128

      MBWrRegBuf(WrIndx + 0) = CnfgEngPrm.BlockInitMark
      MBWrRegBuf(WrIndx + 1) = 0

      If CnfgEngPrm.BlockInitMark <> &HAAAA Then Return Ret

      'BLOCK D
      For Indx = 0 To 15
        MBWrRegBuf(WrIndx + 2 + Indx) = CnfgEngPrm.DRegParam(Indx)
      Next

      'BLOCK S
      For Indx = 0 To 101
        MBWrRegBuf(WrIndx + 18 + Indx) = CnfgEngPrm.SRegParam(Indx)
      Next

      'BLOCK B
      For Indx = 0 To 7
        MBWrRegBuf(WrIndx + 120 + Indx) = CnfgEngPrm.BitParam(Indx)
      Next

      'Now calculate the Checksum
      ChckSum = 0
      For Indx = 2 To 127
        ' Both bytes of each register are added in one expression; the maximum of 64260 still fits
        ' in UInt16.
        ChckSum += CUShort(MBWrRegBuf(WrIndx + Indx) And &HFF) + CUShort((MBWrRegBuf(WrIndx + Indx) >> 8) And &HFF)
      Next

      'Save Calculated Checksum to Database
      ChckSumBuf(3) = ChckSum

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitGetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

#End Region

#Region "Extra  Parameters"

  'Read Config Extra Parameters from Nio
  Private Function InitSetCnfgExtrPrm() As Byte

    Dim Ret As Byte
    Dim Indx As Integer
    Dim RdIndx As Integer


    Try
      Ret = 0
      ' Reads registers 384 to 511; among these functions this block is only unpacked, never
      ' packed.
      RdIndx = 3 * 128

      CnfgExtrPrm.BlockInitMark = MBRdRegBuf(RdIndx + 0)
      CnfgExtrPrm.BlockChckSum = MBRdRegBuf(RdIndx + 1)

      If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Return Ret

      For Indx = 0 To 7
        ' Eight 32-bit D values, high word first, fill registers 2 to 17 of the block, the same
        ' layout as the calibration block.
        CnfgExtrPrm.DRegParam(Indx) = CUInt(MBRdRegBuf(RdIndx + 2 + Indx * 2)) * 65536 + CUInt(MBRdRegBuf(RdIndx + 3 + Indx * 2))
      Next

      'BLOCK S
      For Indx = 0 To 59
        CnfgExtrPrm.SRegParam(Indx) = MBRdRegBuf(RdIndx + 18 + Indx)
      Next

      For Indx = 0 To 9
        ' EMailAddress2a and 2b share registers 78 to 98, and 3a and 3b share 99 to 119. Each pair
        ' is joined at register 88 or 109, like the other string blocks.
        CnfgExtrPrm.EMailAddress2a(2 * Indx) = CByte(MBRdRegBuf(RdIndx + 78 + Indx) And &HFF)
        CnfgExtrPrm.EMailAddress2a(2 * Indx + 1) = CByte((CUShort(MBRdRegBuf(RdIndx + 78 + Indx) >> 8)) And &HFF)
        CnfgExtrPrm.EMailAddress2b(2 * Indx + 1) = CByte(MBRdRegBuf(RdIndx + 89 + Indx) And &HFF)
        CnfgExtrPrm.EMailAddress2b(2 * Indx + 2) = CByte((CUShort(MBRdRegBuf(RdIndx + 89 + Indx) >> 8)) And &HFF)
        CnfgExtrPrm.EMailAddress3a(2 * Indx) = CByte(MBRdRegBuf(RdIndx + 99 + Indx) And &HFF)
        CnfgExtrPrm.EMailAddress3a(2 * Indx + 1) = CByte((CUShort(MBRdRegBuf(RdIndx + 99 + Indx) >> 8)) And &HFF)
        CnfgExtrPrm.EMailAddress3b(2 * Indx + 1) = CByte(MBRdRegBuf(RdIndx + 110 + Indx) And &HFF)
        CnfgExtrPrm.EMailAddress3b(2 * Indx + 2) = CByte((CUShort(MBRdRegBuf(RdIndx + 110 + Indx) >> 8)) And &HFF)
      Next

      CnfgExtrPrm.EMailAddress2a(20) = CByte(MBRdRegBuf(RdIndx + 88) And &HFF)
      CnfgExtrPrm.EMailAddress2b(0) = CByte((CUShort(MBRdRegBuf(RdIndx + 88) >> 8)) And &HFF)
      CnfgExtrPrm.EMailAddress3a(20) = CByte(MBRdRegBuf(RdIndx + 109) And &HFF)
      CnfgExtrPrm.EMailAddress3b(0) = CByte((CUShort(MBRdRegBuf(RdIndx + 109) >> 8)) And &HFF)

      For Indx = 0 To 7
        CnfgExtrPrm.BitParam(Indx) = MBRdRegBuf(RdIndx + 120 + Indx)
      Next

      Ret = 1

      Return Ret

    Catch ex As Exception
      If DEBUG_VS2008 = True Then MsgBox("InitSetCnfgExtrPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
      Return 0
    End Try

  End Function

#End Region

End Class
End Namespace
