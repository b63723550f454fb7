' Converts five fixed-size configuration blocks between the register buffers and the form's
' parameter structures. The InitSet functions unpack words from MBRdRegBuf into CnfgPrgPrm,
' CnfgElcPrm, CnfgEngPrm, CnfgExtrPrm and CnfgIOPrm. The InitGet functions pack the first four
' structures back into MBWrRegBuf at the same word offsets. Each block starts at a fixed base (0,
' 128, 256, 384, 512), begins with an init-mark word that must equal &HAAAA and a checksum word,
' and stores text as fixed byte arrays packed two bytes per word, low byte first. Each InitGet
' also sums its block's bytes into ChckSumBuf, and every function returns 1 on success and 0
' otherwise.
#Region " .NET Directives "
Option Explicit On
Option Strict On
#End Region

#Region " Imports "

Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Management
Imports System.Math
Imports System.Xml.XPath

#End Region

Namespace D9001D
Partial Public Class MainFrm_D200
  Inherits System.Windows.Forms.Form

#Region " User-defined Structures "

  ''' <summary>
  ''' Filled from the block at word 0 by InitSetCnfgPrgPrm and read back by InitGetCnfgPrgPrm; its
  ''' arrays must already be sized for the indexes used there, such as 21 bytes for each
  ''' server-address array.
  ''' </summary>
  Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
  ''' <summary>
  ''' Mirrors the block at word 128, which holds four 21-byte text arrays.
  ''' </summary>
  Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
  ''' <summary>
  ''' Mirrors the block at word 256, which has no text fields.
  ''' </summary>
  Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
  ''' <summary>
  ''' Mirrors the block at word 384, whose DRegParam entries are 32-bit values.
  ''' </summary>
  Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
  ''' <summary>
  ''' Mirrors the block at word 512; only an InitSet function is shown for it.
  ''' </summary>
  Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr

  ''' <summary>
  ''' The InitGet functions write slots 1 to 4, so the array must be allocated with at least five
  ''' elements before they run; a shorter array throws, is caught, and makes that function return 0
  ''' after the block is already written.
  ''' </summary>
  Private ChckSumBuf() As UInt16

#End Region

#Region " Class Function and Sub Routine(s) "

  ' making class functions

  Private Function InitSetCnfgPrgPrm() As Byte

    ' Unpacks words 0 to 127 of MBRdRegBuf into CnfgPrgPrm and returns 1, or returns 0 if the mark
    ' is wrong or any index or conversion throws.
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 0

      ' The mark and checksum are stored even when the mark check below fails; the checksum is
      ' copied but not compared here.
      CnfgPrgPrm.BlockInitMark = MBRdRegBuf(MBRegIndx + 0)
      CnfgPrgPrm.BlockChckSum = MBRdRegBuf(MBRegIndx + 1)

      ' Without the mark, the function returns 0 and leaves every other field of the structure as
      ' it was.
      If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      ' Each 32-bit value takes two words with the high word first, filling words 2 to 7; for
      ' example 1 and &H86A0 give 1*65536+34464 = 100000.
      For i = 0 To 2
        CnfgPrgPrm.DRegParam(i) = CType((MBRdRegBuf(MBRegIndx + 2 + i * 2) * &H10000UI) + MBRdRegBuf(MBRegIndx + 3 + i * 2), UInteger)
      Next
      ' Single-word values fill words 8 to 17, and the next loop fills words 18 to 77.
      For i = 0 To 9
        CnfgPrgPrm.WRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 8 + i), UInt16)
      Next
      For i = 0 To 59
        CnfgPrgPrm.SRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 18 + i), UInt16)
      Next
      ' Two 21-byte arrays share the 21 words 78 to 98, low byte first; a word &H3412 at 78 gives
      ' RbwSrvrAddr1(0)=&H12 and (1)=&H34, while words 89 to 98 feed RbwSrvrAddr2 indexes 1 to 20.
      For i = 0 To 9
        CnfgPrgPrm.RbwSrvrAddr1(2 * i) = CType(MBRdRegBuf(MBRegIndx + 78 + i) And &HFF, Byte)
        CnfgPrgPrm.RbwSrvrAddr1(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 78 + i) >> 8) And &HFF), Byte)
        CnfgPrgPrm.RbwSrvrAddr2(2 * i + 1) = CType(MBRdRegBuf(MBRegIndx + 89 + i) And &HFF, Byte)
        CnfgPrgPrm.RbwSrvrAddr2(2 * i + 2) = CType(((MBRdRegBuf(MBRegIndx + 89 + i) >> 8) And &HFF), Byte)
      Next
      ' Word 88 joins the two arrays: its low byte ends the first and its high byte starts the
      ' second.
      CnfgPrgPrm.RbwSrvrAddr1(20) = CType(MBRdRegBuf(MBRegIndx + 88) And &HFF, Byte)
      CnfgPrgPrm.RbwSrvrAddr2(0) = CType(((MBRdRegBuf(MBRegIndx + 88) >> 8) And &HFF), Byte)
      ' Bit words fill 120 to 127; words 99 to 119 of this block are not read.
      For i = 0 To 7
        CnfgPrgPrm.BitParam(i) = CType(MBRdRegBuf(MBRegIndx + 120 + i), UInt16)
      Next

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      ' The condition is constant False, so the message never shows and a failure is seen only as
      ' the 0 return.
      If False Then MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitGetCnfgPrgPrm() As Byte

    ' Packs CnfgPrgPrm into words 0 to 127 of MBWrRegBuf with the same layout InitSetCnfgPrgPrm
    ' reads, then computes the block checksum into ChckSumBuf(1).
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim ChckSumWrd As UInt16
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 0

      MBWrRegBuf(MBRegIndx + 0) = CnfgPrgPrm.BlockInitMark
      ' Word 1 is always written as 0; the computed checksum goes to ChckSumBuf instead of this
      ' word.
      MBWrRegBuf(MBRegIndx + 1) = 0

      ' Without the mark, only words 0 and 1 are written, and ChckSumBuf(1) keeps its earlier
      ' value.
      If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      For i = 0 To 2
        ' This is the inverse of the read split: 100000 (&H000186A0) becomes 1 in the first word
        ' and &H86A0 in the second.
        MBWrRegBuf(MBRegIndx + 2 + i * 2) = CType((CnfgPrgPrm.DRegParam(i) >> 16) And &HFFFFUI, UInt16)
        MBWrRegBuf(MBRegIndx + 3 + i * 2) = CType(CnfgPrgPrm.DRegParam(i) And &HFFFFUI, UInt16)
      Next
      For i = 0 To 9
        MBWrRegBuf(MBRegIndx + 8 + i) = CnfgPrgPrm.WRegParam(i)
      Next
      For i = 0 To 59
        MBWrRegBuf(MBRegIndx + 18 + i) = CnfgPrgPrm.SRegParam(i)
      Next
      For i = 0 To 9
        ' The low byte is assigned first and the high byte added with +=, which works because the
        ' two parts never overlap; bytes &H12 and &H34 give &H3412.
        MBWrRegBuf(MBRegIndx + 78 + i) = CType(CnfgPrgPrm.RbwSrvrAddr1(2 * i) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 78 + i) += CType((CType(CnfgPrgPrm.RbwSrvrAddr1(2 * i + 1), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 89 + i) = CType(CnfgPrgPrm.RbwSrvrAddr2(2 * i + 1) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 89 + i) += CType((CType(CnfgPrgPrm.RbwSrvrAddr2(2 * i + 2), UInt16) << 8) And &HFF00US, UInt16)
      Next
      ' Word 88 carries the last byte of the first array and the first byte of the second,
      ' matching the read side.
      MBWrRegBuf(MBRegIndx + 88) = CType(CnfgPrgPrm.RbwSrvrAddr1(20) And &HFFUS, UInt16)
      MBWrRegBuf(MBRegIndx + 88) += CType((CType(CnfgPrgPrm.RbwSrvrAddr2(0), UInt16) << 8) And &HFF00US, UInt16)
      For i = 0 To 7
        MBWrRegBuf(MBRegIndx + 120 + i) = CnfgPrgPrm.BitParam(i)
      Next

      'Block checksum
      ChckSumWrd = 0
      ' Adds both bytes of every word from 2 to 127, so the mark and checksum words are excluded;
      ' the largest sum is 126*510 = 64260, which fits in UInt16. Words 99 to 119 are not written
      ' here, so they contribute whatever MBWrRegBuf already holds.
      For i = 2 To 127
        ChckSumWrd = CType(ChckSumWrd + (MBWrRegBuf(MBRegIndx + i) And &HFF) + (MBWrRegBuf(MBRegIndx + i) >> 8), UInt16)
      Next
      ChckSumBuf(1) = ChckSumWrd

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitSetCnfgElcPrm() As Byte

    ' Unpacks the block at word 128 into CnfgElcPrm, with the same mark rule and return codes as
    ' the first block.
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 128

      'Verify user configured block
      CnfgElcPrm.BlockInitMark = MBRdRegBuf(MBRegIndx + 0)
      CnfgElcPrm.BlockChckSum = MBRdRegBuf(MBRegIndx + 1)

      ' A mismatch returns 0 after storing only the mark and checksum.
      If CnfgElcPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      ' Here DRegParam holds 16 single words (2 to 17), not word pairs as in the first block.
      For i = 0 To 15
        CnfgElcPrm.DRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 2 + i), UInt16)
      Next
      For i = 0 To 59
        CnfgElcPrm.SRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 18 + i), UInt16)
      Next
      ' Two pairs of 21-byte arrays use words 78 to 98 and 99 to 119, each pair sharing a middle
      ' word (88 and 109), so all 128 words of this block are read.
      For i = 0 To 9
        CnfgElcPrm.EMailServerName1(2 * i) = CType(MBRdRegBuf(MBRegIndx + 78 + i) And &HFF, Byte)
        CnfgElcPrm.EMailServerName1(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 78 + i) >> 8) And &HFF), Byte)
        CnfgElcPrm.EMailServerName2(2 * i + 1) = CType(MBRdRegBuf(MBRegIndx + 89 + i) And &HFF, Byte)
        CnfgElcPrm.EMailServerName2(2 * i + 2) = CType(((MBRdRegBuf(MBRegIndx + 89 + i) >> 8) And &HFF), Byte)
        CnfgElcPrm.EMailAccntName(2 * i) = CType(MBRdRegBuf(MBRegIndx + 99 + i) And &HFF, Byte)
        CnfgElcPrm.EMailAccntName(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 99 + i) >> 8) And &HFF), Byte)
        CnfgElcPrm.EMailPswrd(2 * i + 1) = CType(MBRdRegBuf(MBRegIndx + 110 + i) And &HFF, Byte)
        CnfgElcPrm.EMailPswrd(2 * i + 2) = CType(((MBRdRegBuf(MBRegIndx + 110 + i) >> 8) And &HFF), Byte)
      Next
      CnfgElcPrm.EMailServerName1(20) = CType(MBRdRegBuf(MBRegIndx + 88) And &HFF, Byte)
      CnfgElcPrm.EMailServerName2(0) = CType(((MBRdRegBuf(MBRegIndx + 88) >> 8) And &HFF), Byte)
      ' Word 109 joins the account-name and password arrays the same way word 88 joins the two
      ' server-name arrays.
      CnfgElcPrm.EMailAccntName(20) = CType(MBRdRegBuf(MBRegIndx + 109) And &HFF, Byte)
      CnfgElcPrm.EMailPswrd(0) = CType(((MBRdRegBuf(MBRegIndx + 109) >> 8) And &HFF), Byte)

      For i = 0 To 7
        CnfgElcPrm.BitParam(i) = CType(MBRdRegBuf(MBRegIndx + 120 + i), UInt16)
      Next

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitGetCnfgElcPrm() As Byte

    ' Writes CnfgElcPrm into words 128 to 255 of MBWrRegBuf and stores its checksum in
    ' ChckSumBuf(2).
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim ChckSumWrd As UInt16
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 128

      'Verify user configured block
      MBWrRegBuf(MBRegIndx + 0) = CnfgElcPrm.BlockInitMark
      MBWrRegBuf(MBRegIndx + 1) = 0

      ' Without the mark, only the two header words are written and ChckSumBuf(2) is left
      ' unchanged.
      If CnfgElcPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      For i = 0 To 15
        MBWrRegBuf(MBRegIndx + 2 + i) = CnfgElcPrm.DRegParam(i)
      Next
      For i = 0 To 59
        MBWrRegBuf(MBRegIndx + 18 + i) = CnfgElcPrm.SRegParam(i)
      Next
      ' The packing loops fill words 78 to 119 with the same byte order and shared words that
      ' InitSetCnfgElcPrm unpacks.
      For i = 0 To 9
        MBWrRegBuf(MBRegIndx + 78 + i) = CType(CnfgElcPrm.EMailServerName1(2 * i) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 78 + i) += CType((CType(CnfgElcPrm.EMailServerName1(2 * i + 1), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 89 + i) = CType(CnfgElcPrm.EMailServerName2(2 * i + 1) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 89 + i) += CType((CType(CnfgElcPrm.EMailServerName2(2 * i + 2), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 99 + i) = CType(CnfgElcPrm.EMailAccntName(2 * i) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 99 + i) += CType((CType(CnfgElcPrm.EMailAccntName(2 * i + 1), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 110 + i) = CType(CnfgElcPrm.EMailPswrd(2 * i + 1) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 110 + i) += CType((CType(CnfgElcPrm.EMailPswrd(2 * i + 2), UInt16) << 8) And &HFF00US, UInt16)
      Next
      MBWrRegBuf(MBRegIndx + 88) = CType(CnfgElcPrm.EMailServerName1(20) And &HFFUS, UInt16)
      MBWrRegBuf(MBRegIndx + 88) += CType((CType(CnfgElcPrm.EMailServerName2(0), UInt16) << 8) And &HFF00US, UInt16)
      MBWrRegBuf(MBRegIndx + 109) = CType(CnfgElcPrm.EMailAccntName(20) And &HFFUS, UInt16)
      MBWrRegBuf(MBRegIndx + 109) += CType((CType(CnfgElcPrm.EMailPswrd(0), UInt16) << 8) And &HFF00US, UInt16)
      For i = 0 To 7
        MBWrRegBuf(MBRegIndx + 120 + i) = CnfgElcPrm.BitParam(i)
      Next

      'Block checksum
      ChckSumWrd = 0
      ' Offsets are relative to base 128, so this sums words 130 to 255; the same 64260 bound
      ' keeps the UInt16 conversion from overflowing.
      For i = 2 To 127
        ChckSumWrd = CType(ChckSumWrd + (MBWrRegBuf(MBRegIndx + i) And &HFF) + (MBWrRegBuf(MBRegIndx + i) >> 8), UInt16)
      Next
      ChckSumBuf(2) = ChckSumWrd

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitSetCnfgEngPrm() As Byte

    ' Unpacks the block at word 256 into CnfgEngPrm; it has no text fields, so every value is a
    ' whole word.
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 256

      'Verify user configured block
      CnfgEngPrm.BlockInitMark = MBRdRegBuf(MBRegIndx + 0)
      CnfgEngPrm.BlockChckSum = MBRdRegBuf(MBRegIndx + 1)

      If CnfgEngPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      ' Words 2 to 17 go to DRegParam, and the next loop fills SRegParam with 102 words (18 to
      ' 119), leaving no gap before the bit words at 120.
      For i = 0 To 15
        CnfgEngPrm.DRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 2 + i), UInt16)
      Next
      For i = 0 To 101
        CnfgEngPrm.SRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 18 + i), UInt16)
      Next
      For i = 0 To 7
        CnfgEngPrm.BitParam(i) = CType(MBRdRegBuf(MBRegIndx + 120 + i), UInt16)
      Next

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitGetCnfgEngPrm() As Byte

    ' Writes CnfgEngPrm into words 256 to 383 of MBWrRegBuf and stores its checksum in
    ' ChckSumBuf(3).
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim ChckSumWrd As UInt16
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 256

      'Verify user configured block
      MBWrRegBuf(MBRegIndx + 0) = CnfgEngPrm.BlockInitMark
      MBWrRegBuf(MBRegIndx + 1) = 0

      ' Without the mark, the write stops after the two header words and ChckSumBuf(3) is
      ' unchanged.
      If CnfgEngPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      For i = 0 To 15
        MBWrRegBuf(MBRegIndx + 2 + i) = CnfgEngPrm.DRegParam(i)
      Next
      For i = 0 To 101
        MBWrRegBuf(MBRegIndx + 18 + i) = CnfgEngPrm.SRegParam(i)
      Next
      For i = 0 To 7
        MBWrRegBuf(MBRegIndx + 120 + i) = CnfgEngPrm.BitParam(i)
      Next

      'Block checksum
      ChckSumWrd = 0
      ' Every word from 2 to 127 of this block is written above, so the sum covers only values
      ' taken from CnfgEngPrm.
      For i = 2 To 127
        ChckSumWrd = CType(ChckSumWrd + (MBWrRegBuf(MBRegIndx + i) And &HFF) + (MBWrRegBuf(MBRegIndx + i) >> 8), UInt16)
      Next
      ChckSumBuf(3) = ChckSumWrd


      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitSetCnfgExtrPrm() As Byte

    ' Unpacks the block at word 384 into CnfgExtrPrm, combining the first block's 32-bit pairs
    ' with the four-array text layout of the block at 128.
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 384

      'Verify user configured block
      CnfgExtrPrm.BlockInitMark = MBRdRegBuf(MBRegIndx + 0)
      CnfgExtrPrm.BlockChckSum = MBRdRegBuf(MBRegIndx + 1)

      If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      ' Eight high-word-first pairs fill words 2 to 17 exactly; words 6 and 7 hold the third
      ' value, unlike the first block, where they are its last pair.
      For i = 0 To 7
        CnfgExtrPrm.DRegParam(i) = CType((MBRdRegBuf(MBRegIndx + 2 + i * 2) * &H10000UI) + MBRdRegBuf(MBRegIndx + 3 + i * 2), UInteger)
      Next
      For i = 0 To 59
        CnfgExtrPrm.SRegParam(i) = CType(MBRdRegBuf(MBRegIndx + 18 + i), UInt16)
      Next
      ' The four address arrays follow the same 21-byte, shared-middle-word layout as the block at
      ' 128.
      For i = 0 To 9
        CnfgExtrPrm.EMailAddress2a(2 * i) = CType(MBRdRegBuf(MBRegIndx + 78 + i) And &HFF, Byte)
        CnfgExtrPrm.EMailAddress2a(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 78 + i) >> 8) And &HFF), Byte)
        CnfgExtrPrm.EMailAddress2b(2 * i + 1) = CType(MBRdRegBuf(MBRegIndx + 89 + i) And &HFF, Byte)
        CnfgExtrPrm.EMailAddress2b(2 * i + 2) = CType(((MBRdRegBuf(MBRegIndx + 89 + i) >> 8) And &HFF), Byte)
        CnfgExtrPrm.EMailAddress3a(2 * i) = CType(MBRdRegBuf(MBRegIndx + 99 + i) And &HFF, Byte)
        CnfgExtrPrm.EMailAddress3a(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 99 + i) >> 8) And &HFF), Byte)
        CnfgExtrPrm.EMailAddress3b(2 * i + 1) = CType(MBRdRegBuf(MBRegIndx + 110 + i) And &HFF, Byte)
        CnfgExtrPrm.EMailAddress3b(2 * i + 2) = CType(((MBRdRegBuf(MBRegIndx + 110 + i) >> 8) And &HFF), Byte)
      Next
      CnfgExtrPrm.EMailAddress2a(20) = CType(MBRdRegBuf(MBRegIndx + 88) And &HFF, Byte)
      CnfgExtrPrm.EMailAddress2b(0) = CType(((MBRdRegBuf(MBRegIndx + 88) >> 8) And &HFF), Byte)
      CnfgExtrPrm.EMailAddress3a(20) = CType(MBRdRegBuf(MBRegIndx + 109) And &HFF, Byte)
      CnfgExtrPrm.EMailAddress3b(0) = CType(((MBRdRegBuf(MBRegIndx + 109) >> 8) And &HFF), Byte)
      For i = 0 To 7
        CnfgExtrPrm.BitParam(i) = CType(MBRdRegBuf(MBRegIndx + 120 + i), UInt16)
      Next

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

  Private Function InitGetCnfgExtrPrm() As Byte

    ' Writes CnfgExtrPrm into words 384 to 511 of MBWrRegBuf and stores its checksum in
    ' ChckSumBuf(4).
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim ChckSumWrd As UInt16
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 384

      'Verify user configured block
      MBWrRegBuf(MBRegIndx + 0) = CnfgExtrPrm.BlockInitMark
      MBWrRegBuf(MBRegIndx + 1) = 0

      ' Without the mark, only the header words are written and ChckSumBuf(4) keeps its earlier
      ' value.
      If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      ' Each 32-bit value is split into a high word at 2+2i and a low word at 3+2i, mirroring the
      ' read.
      For i = 0 To 7
        MBWrRegBuf(MBRegIndx + 2 + i * 2) = CType((CnfgExtrPrm.DRegParam(i) >> 16) And &HFFFFUI, UInt16)
        MBWrRegBuf(MBRegIndx + 3 + i * 2) = CType(CnfgExtrPrm.DRegParam(i) And &HFFFFUI, UInt16)
      Next
      For i = 0 To 59
        MBWrRegBuf(MBRegIndx + 18 + i) = CnfgExtrPrm.SRegParam(i)
      Next
      For i = 0 To 9
        MBWrRegBuf(MBRegIndx + 78 + i) = CType(CnfgExtrPrm.EMailAddress2a(2 * i) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 78 + i) += CType((CType(CnfgExtrPrm.EMailAddress2a(2 * i + 1), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 89 + i) = CType(CnfgExtrPrm.EMailAddress2b(2 * i + 1) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 89 + i) += CType((CType(CnfgExtrPrm.EMailAddress2b(2 * i + 2), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 99 + i) = CType(CnfgExtrPrm.EMailAddress3a(2 * i) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 99 + i) += CType((CType(CnfgExtrPrm.EMailAddress3a(2 * i + 1), UInt16) << 8) And &HFF00US, UInt16)
        MBWrRegBuf(MBRegIndx + 110 + i) = CType(CnfgExtrPrm.EMailAddress3b(2 * i + 1) And &HFFUS, UInt16)
        MBWrRegBuf(MBRegIndx + 110 + i) += CType((CType(CnfgExtrPrm.EMailAddress3b(2 * i + 2), UInt16) << 8) And &HFF00US, UInt16)
      Next
      MBWrRegBuf(MBRegIndx + 88) = CType(CnfgExtrPrm.EMailAddress2a(20) And &HFFUS, UInt16)
      MBWrRegBuf(MBRegIndx + 88) += CType((CType(CnfgExtrPrm.EMailAddress2b(0), UInt16) << 8) And &HFF00US, UInt16)
      MBWrRegBuf(MBRegIndx + 109) = CType(CnfgExtrPrm.EMailAddress3a(20) And &HFFUS, UInt16)
      MBWrRegBuf(MBRegIndx + 109) += CType((CType(CnfgExtrPrm.EMailAddress3b(0), UInt16) << 8) And &HFF00US, UInt16)
      For i = 0 To 7
        MBWrRegBuf(MBRegIndx + 120 + i) = CnfgExtrPrm.BitParam(i)
      Next

      'Block checksum
      ChckSumWrd = 0
      ' All 126 data words of this block are written above, so the checksum is fully defined by
      ' CnfgExtrPrm.
      For i = 2 To 127
        ChckSumWrd = CType(ChckSumWrd + (MBWrRegBuf(MBRegIndx + i) And &HFF) + (MBWrRegBuf(MBRegIndx + i) >> 8), UInt16)
      Next
      ChckSumBuf(4) = ChckSumWrd

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function


  Private Function InitSetCnfgIOPrm() As Byte

    ' Unpacks the block at word 512 into CnfgIOPrm; unlike the other InitSet functions, it stores
    ' one text pair plus a 16-byte array.
    Try

      Dim i As Integer
      Dim MBRegIndx As Integer
      Dim RtnCode As Byte

      RtnCode = 0

      MBRegIndx = 512

      CnfgIOPrm.BlockInitMark = MBRdRegBuf(MBRegIndx + 0)
      CnfgIOPrm.BlockChckSum = MBRdRegBuf(MBRegIndx + 1)

      ' As in the other blocks, a missing mark returns 0 after storing only the two header words.
      If CnfgIOPrm.BlockInitMark <> &HAAAA Then
        Return RtnCode
      End If

      ' The layout is 44 input words (2 to 45), 40 output words (46 to 85), then 8 LED words (86
      ' to 93).
      For i = 0 To 43
        CnfgIOPrm.DigINParam(i) = CType(MBRdRegBuf(MBRegIndx + 2 + i), UInt16)
      Next
      For i = 0 To 39
        CnfgIOPrm.DigOUTParam(i) = CType(MBRdRegBuf(MBRegIndx + 46 + i), UInt16)
      Next
      For i = 0 To 7
        CnfgIOPrm.LEDParam(i) = CType(MBRdRegBuf(MBRegIndx + 86 + i), UInt16)
      Next
      ' The two 21-byte address arrays occupy words 94 to 114, and word 104 is shared between
      ' them.
      For i = 0 To 9
        CnfgIOPrm.EMailAddress1a(2 * i) = CType(MBRdRegBuf(MBRegIndx + 94 + i) And &HFF, Byte)
        CnfgIOPrm.EMailAddress1a(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 94 + i) >> 8) And &HFF), Byte)
        CnfgIOPrm.EMailAddress1b(2 * i + 1) = CType(MBRdRegBuf(MBRegIndx + 105 + i) And &HFF, Byte)
        CnfgIOPrm.EMailAddress1b(2 * i + 2) = CType(((MBRdRegBuf(MBRegIndx + 105 + i) >> 8) And &HFF), Byte)
      Next
      CnfgIOPrm.EMailAddress1a(20) = CType(MBRdRegBuf(MBRegIndx + 104) And &HFF, Byte)
      CnfgIOPrm.EMailAddress1b(0) = CType(((MBRdRegBuf(MBRegIndx + 104) >> 8) And &HFF), Byte)
      ' Eight words (115 to 122) give 16 bytes, low byte first, so words 123 to 127 of this block
      ' are not read.
      For i = 0 To 7
        CnfgIOPrm.APNNameExtn(2 * i) = CType(MBRdRegBuf(MBRegIndx + 115 + i) And &HFF, Byte)
        CnfgIOPrm.APNNameExtn(2 * i + 1) = CType(((MBRdRegBuf(MBRegIndx + 115 + i) >> 8) And &HFF), Byte)
      Next

      RtnCode = 1

      Return RtnCode

    Catch ex As Exception

      If False Then MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

      Return 0

    End Try

  End Function

#End Region

End Class
End Namespace
