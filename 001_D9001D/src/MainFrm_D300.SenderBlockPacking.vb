Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Security.AccessControl
Imports System.Xml.XPath
Namespace D9001D
Partial Public Class MainFrm_D300
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Filled by the InitSet functions from MBRdRegBuf and read back by the InitGet functions. Each
  ''' field mirrors one 128-register block.
  ''' </summary>
  Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
  Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr

#Region "DK3CnfgSnd23Prm ========================================================================================================================================================"
  ''' <summary>
  ''' Unpacks the 128-register block 0x0300..0x037F from MBRdRegBuf into CnfgSnd23Prm. Returns 1 on
  ''' success and 0 when the block is not marked as initialized or any step throws. MBRdRegBuf must
  ''' reach index 0x037F.
  ''' </summary>
  Private Function InitSetCnfgSnd23Prm() As Byte

    Const BlockOffset As Integer = 0  '= R/W = 0x0300
    Dim k As Integer
    Dim RtrnVal As Byte = 0
    ' Register address and buffer index are the same number. Each block is 128 registers, so
    ' offsets 0, 128 and 256 give 0x0300, 0x0380 and 0x0400.
    Dim RdWrRegNmbr As Integer = &H300 + BlockOffset

    Try

      CnfgSnd23Prm.BlockInitMark = MBVariable.MBRdRegBuf(RdWrRegNmbr + 0)
      CnfgSnd23Prm.BlockChckSum = MBVariable.MBRdRegBuf(RdWrRegNmbr + 1)

      ' A block without the 0xAAAA mark ends here with return value 0. BlockInitMark and
      ' BlockChckSum have already been overwritten, but every other field keeps its previous
      ' value.
      If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then Exit Function

      CnfgSnd23Prm.Snd2TypParam = MBVariable.MBRdRegBuf(RdWrRegNmbr + 2) '= =RW  0x0302 Signals parameters Sn2,3   0xC400
      CnfgSnd23Prm.Snd2LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 3)), 0) '= =RW  0x0303 limit parameters Sn2
      CnfgSnd23Prm.Snd2LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 4)), 0) '= =RW  0x0304 limit parameters Sn2
      CnfgSnd23Prm.Snd2HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 5)), 0) '= =RW  0x0305 limit parameters Sn2
      CnfgSnd23Prm.Snd2HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 6)), 0) '= =RW  0x0306 limit parameters Sn2

      ' Layout per sensor: type at +2, four limits at +3..+6, 32-register table at +7..+38,
      ' 16-byte name at +39..+46, and two 18-byte alarm texts at +47..+55 and +56..+64. The second
      ' sensor repeats this 63 registers later, starting at +65.
      For k = 0 To 32 - 1
        CnfgSnd23Prm.Snd2Table(k) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 7 + k)), 0) '= =RW  0x0307 0x0326 noninear dependanse coeff.  ' 2 Byte zero Sn2
      Next

      ' Eight registers give 16 name bytes, so the name arrays need at least 16 entries.
      For k = 0 To 8 - 1
        ' Unpacks the low byte into the even index and the high byte into the odd index, the
        ' reverse of the packing in InitGetCnfgSnd23Prm. The And &HFF keeps the value in 0..255 so
        ' CByte does not raise an overflow.
        CnfgSnd23Prm.Snd2NameStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 39 + k) And &HFF)        '= =RW  0x0327 0x032E signal name MAX LEN=16
        CnfgSnd23Prm.Snd2NameStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 39 + k) >> 8) And &HFF) '= =RW  0x0327 0x032E signal name MAX LEN=16
      Next

      ' Nine registers give 18 bytes, so the alarm text arrays need at least 18 entries.
      For k = 0 To 9 - 1
        CnfgSnd23Prm.Snd2LowAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 47 + k) And &HFF)        '= =RW  0x032F 0x0337 signal name MAX LEN=17 Под значением датчика
        CnfgSnd23Prm.Snd2LowAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 47 + k) >> 8) And &HFF) '= =RW  0x032F 0x0337 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        CnfgSnd23Prm.Snd2HighAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 56 + k) And &HFF)        '= =RW  0x0338 0x0340 signal name MAX LEN=17 Под значением датчика
        CnfgSnd23Prm.Snd2HighAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 56 + k) >> 8) And &HFF) '= =RW  0x0338 0x0340 signal name MAX LEN=17 Под значением датчика
      Next

      CnfgSnd23Prm.Snd3TypParam = MBVariable.MBRdRegBuf(RdWrRegNmbr + 65) '= =RW  0x0341 Signals parameters Sn2,3     0xC400
      CnfgSnd23Prm.Snd3LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 66)), 0) '= =RW  0x0342 limit parameters Sn3
      CnfgSnd23Prm.Snd3LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 67)), 0) '= =RW  0x0343 limit parameters Sn3
      CnfgSnd23Prm.Snd3HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 68)), 0) '= =RW  0x0344 limit parameters Sn3
      CnfgSnd23Prm.Snd3HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 69)), 0) '= =RW  0x0345 limit parameters Sn3

      For k = 0 To 32 - 1
        CnfgSnd23Prm.Snd3Table(k) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 70 + k)), 0) '= =RW  0x0346 0x0365 noninear dependanse coeff.  ' 2 Byte zero Sn3
      Next

      For k = 0 To 8 - 1
        CnfgSnd23Prm.Snd3NameStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 102 + k) And &HFF)        '= =RW  0x0366 0x036D signal name MAX LEN=16
        CnfgSnd23Prm.Snd3NameStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 102 + k) >> 8) And &HFF) '= =RW  0x0366 0x036D signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        CnfgSnd23Prm.Snd3LowAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 110 + k) And &HFF)        '= =RW  0x036E 0x0376 signal name MAX LEN=17 Под значением датчика
        CnfgSnd23Prm.Snd3LowAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 110 + k) >> 8) And &HFF) '= =RW  0x036E 0x0376 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        ' The high alarm text of the second sensor spans offsets 119..127, so it fills the last
        ' register of the 128-register block.
        CnfgSnd23Prm.Snd3HighAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 119 + k) And &HFF)        '= =RW  0x0377 0x037F signal name MAX LEN=17 Под значением датчика
        CnfgSnd23Prm.Snd3HighAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 119 + k) >> 8) And &HFF) '= =RW  0x0377 0x037F signal name MAX LEN=17 Под значением датчика
      Next
      '127 16-b value   ' NOT USED

      RtrnVal = 1
      Return RtrnVal

    Catch ex As Exception

      ' Errors are shown only when BlckDbgInfoMsgBox is set; otherwise the failure shows only as
      ' the 0 return. The structure may then be partly filled with new values.
      If BlckDbgInfoMsgBox Then MsgBox("InitSetCnfgSnd23Prm() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
      Return 0

    End Try

  End Function

  ''' <summary>
  ''' Packs CnfgSnd23Prm into MBWrRegBuf at 0x0300..0x037F and stores the block's byte sum in
  ''' ChckSumBuf(7). Returns 1 on success and 0 otherwise.
  ''' </summary>
  Private Function InitGetCnfgSnd23Prm() As Byte

    Const BlockOffset As Integer = 0   '= R/W = 0x0300
    Dim ChckSum As UInt16
    Dim k As Integer
    Dim RtrnVal As Byte = 0
    Dim RdWrRegNmbr As Integer = &H300 + BlockOffset

    Try

      MBVariable.MBWrRegBuf(RdWrRegNmbr + 0) = CnfgSnd23Prm.BlockInitMark '= =RW  0x0300 Block Init Mark 'DeInit mark 0x AA AA
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 1) = 0                          '= =RW  0x0301 Block CheakSum
      ' For a block not marked 0xAAAA only the mark and a zero checksum are written. The rest of
      ' the block in the write buffer and the ChckSumBuf slot keep their old contents, and the
      ' function returns 0 because RtrnVal was never set.
      If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then Exit Function

      MBVariable.MBWrRegBuf(RdWrRegNmbr + 2) = CnfgSnd23Prm.Snd2TypParam '= =RW  0x0302 Signals parameters Sn2,3   0xC400
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2LowAlrmLim), 0) '= =RW  0x0303 limit parameters Sn2
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2LowWarnLim), 0) '= =RW  0x0304 limit parameters Sn2
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2HighAlrmLim), 0) '= =RW  0x0305 limit parameters Sn2
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2HighWarnLim), 0) '= =RW  0x0306 limit parameters Sn2

      For k = 0 To 32 - 1
        ' Calibration table words are copied unchanged, 32 registers per sensor.
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 7 + k) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2Table(k)), 0) '= =RW  0x0307 0x0326 noninear dependanse coeff.  ' 2 Byte zero Sn2
      Next

      For k = 0 To 8 - 1
        ' Packs two text bytes per register: the even-index byte goes to the low half, the
        ' odd-index byte to the high half, so "AB" (0x41, 0x42) becomes 0x4241. The shifted part
        ' has a zero low byte, so the += works like an OR and cannot overflow.
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 39 + k) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd2NameStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 39 + k) += CnfgSnd23Prm.Snd2NameStr(2 * k + 0) '= =RW  0x0327 0x032E signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 47 + k) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 47 + k) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * k + 0) '= =RW  0x032F 0x0337 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 56 + k) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 56 + k) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * k + 0) '= =RW  0x0338 0x0340 signal name MAX LEN=17 Под значением датчика
      Next

      MBVariable.MBWrRegBuf(RdWrRegNmbr + 65) = CnfgSnd23Prm.Snd3TypParam '= =RW  0x0341 Signals parameters Sn2,3     0xC400
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3LowAlrmLim), 0) '= =RW  0x0342 limit parameters Sn3
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3LowWarnLim), 0) '= =RW  0x0343 limit parameters Sn3
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3HighAlrmLim), 0) '= =RW  0x0344 limit parameters Sn3
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3HighWarnLim), 0) '= =RW  0x0345 limit parameters Sn3

      For k = 0 To 32 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 70 + k) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3Table(k)), 0) '= =RW  0x0346 0x0365 noninear dependanse coeff.  ' 2 Byte zero Sn3
      Next

      For k = 0 To 8 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 102 + k) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd3NameStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 102 + k) += CnfgSnd23Prm.Snd3NameStr(2 * k + 0) '= =RW  0x0366 0x036D signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 110 + k) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 110 + k) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * k + 0) '= =RW  0x036E 0x0376 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 119 + k) = CUShort(CUShort(CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 119 + k) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * k + 0) '= =RW  0x0377 0x037F signal name MAX LEN=17 Под значением датчика
      Next
      '127 16-b value   ' NOT USED

      ChckSum = 0
      ' Sums the two bytes of every register from offset 2 through 127, so the init mark and the
      ' checksum register itself stay out of the sum. The largest possible total is 126 registers
      ' times 510 = 64260, which fits in UInt16, so the += never overflows. Example: a register
      ' holding 0x4241 adds 0x41 + 0x42 = 131.
      For k = 0 + 2 To 128 - 1
        ChckSum += (MBVariable.MBWrRegBuf(RdWrRegNmbr + k) And &HFF) + (MBVariable.MBWrRegBuf(RdWrRegNmbr + k) >> 8)
      Next
      ' Slot 7 holds the 0x0300 block sum and slot 8 the 0x0380 block sum, so ChckSumBuf needs at
      ' least nine entries, otherwise this store throws and the function returns 0. The checksum
      ' register in the write buffer stays 0 here.
      ChckSumBuf(7) = ChckSum

      RtrnVal = 1   'True
      Return RtrnVal

    Catch ex As Exception

      ' On failure the write buffer may already hold part of the block, and ChckSumBuf(7) keeps
      ' its previous value.
      If BlckDbgInfoMsgBox Then MsgBox("InitGetCnfgSnd23Prm() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
      Return 0

    End Try

  End Function

#End Region 'DK3CnfgSnd23Prm =====================================================================================================================================================


#Region "DK3CnfgSnd45Prm ========================================================================================================================================================"
  ''' <summary>
  ''' Same layout as the 0x0300 block, one block higher at 0x0380..0x03FF, filling CnfgSnd45Prm for
  ''' sensors 4 and 5.
  ''' </summary>
  Private Function InitSetCnfgSnd45Prm() As Byte

    Const BlockOffset As Integer = 128 '= R/W = 0x0380
    Dim k As Integer
    Dim RtrnVal As Byte = 0
    Dim RdWrRegNmbr As Integer = &H300 + BlockOffset

    Try

      CnfgSnd45Prm.BlockInitMark = MBVariable.MBRdRegBuf(RdWrRegNmbr + 0)
      CnfgSnd45Prm.BlockChckSum = MBVariable.MBRdRegBuf(RdWrRegNmbr + 1)

      If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then Exit Function

      CnfgSnd45Prm.Snd4TypParam = MBVariable.MBRdRegBuf(RdWrRegNmbr + 2) '= =RW  0x0382 Signals parameters Sn4,5   0xC400
      CnfgSnd45Prm.Snd4LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 3)), 0) '= =RW  0x0383 limit parameters Sn4
      CnfgSnd45Prm.Snd4LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 4)), 0) '= =RW  0x0384 limit parameters Sn4
      CnfgSnd45Prm.Snd4HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 5)), 0) '= =RW  0x0385 limit parameters Sn4
      CnfgSnd45Prm.Snd4HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 6)), 0) '= =RW  0x0386 limit parameters Sn4

      For k = 0 To 32 - 1
        CnfgSnd45Prm.Snd4Table(k) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 7 + k)), 0) '= =RW  0x0387 0x03A6 noninear dependanse coeff.  ' 2 Byte zero Sn4
      Next
      For k = 0 To 8 - 1
        CnfgSnd45Prm.Snd4NameStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 39 + k) And &HFF)        '= =RW  0x03A7 0x03AE signal name MAX LEN=16
        CnfgSnd45Prm.Snd4NameStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 39 + k) >> 8) And &HFF) '= =RW  0x03A7 0x03AE signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        CnfgSnd45Prm.Snd4LowAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 47 + k) And &HFF)        '= =RW  0x03AF 0x03B7 signal name MAX LEN=17 Под значением датчика
        CnfgSnd45Prm.Snd4LowAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 47 + k) >> 8) And &HFF) '= =RW  0x03AF 0x03B7 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        CnfgSnd45Prm.Snd4HighAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 56 + k) And &HFF)        '= =RW  0x03B8 0x03C0 signal name MAX LEN=17 Под значением датчика
        CnfgSnd45Prm.Snd4HighAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 56 + k) >> 8) And &HFF) '= =RW  0x03B8 0x03C0 signal name MAX LEN=17 Под значением датчика
      Next

      CnfgSnd45Prm.Snd5TypParam = MBVariable.MBRdRegBuf(RdWrRegNmbr + 65) '= =RW  0x03C1 Signals parameters Sn4,5   0xC400
      CnfgSnd45Prm.Snd5LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 66)), 0) '= =RW  0x03C2 limit parameters Sn5
      CnfgSnd45Prm.Snd5LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 67)), 0) '= =RW  0x03C3 limit parameters Sn5
      CnfgSnd45Prm.Snd5HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 68)), 0) '= =RW  0x03C4 limit parameters Sn5
      CnfgSnd45Prm.Snd5HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 69)), 0) '= =RW  0x03C5 limit parameters Sn5

      For k = 0 To 32 - 1
        CnfgSnd45Prm.Snd5Table(k) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 70 + k)), 0) '= =RW  0x03C6 0x03E5 noninear dependanse coeff.  ' 2 Byte zero Sn5
      Next

      For k = 0 To 8 - 1
        CnfgSnd45Prm.Snd5NameStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 102 + k) And &HFF)        '= =RW  0x03E6 0x03ED signal name MAX LEN=16
        CnfgSnd45Prm.Snd5NameStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 102 + k) >> 8) And &HFF) '= =RW  0x03E6 0x03ED signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        CnfgSnd45Prm.Snd5LowAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 110 + k) And &HFF)        '= =RW  0x03EE 0x03F6 signal name MAX LEN=17 Под значением датчика
        CnfgSnd45Prm.Snd5LowAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 110 + k) >> 8) And &HFF) '= =RW  0x03EE 0x03F6 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        CnfgSnd45Prm.Snd5HighAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 119 + k) And &HFF)        '= =RW  0x03F7 0x03FF signal name MAX LEN=17 Под значением датчика
        CnfgSnd45Prm.Snd5HighAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 119 + k) >> 8) And &HFF) '= =RW  0x03F7 0x03FF signal name MAX LEN=17 Под значением датчика
      Next
      '127 16-b value   ' NOT USED

      RtrnVal = 1
      Return RtrnVal

    Catch ex As Exception

      If BlckDbgInfoMsgBox Then MsgBox("InitSetCnfgSnd45Prm() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
      Return 0

    End Try

  End Function
  ''' <summary>
  ''' Packs CnfgSnd45Prm into 0x0380..0x03FF and stores its byte sum in ChckSumBuf(8). Return values
  ''' match those for the 0x0300 block.
  ''' </summary>
  Private Function InitGetCnfgSnd45Prm() As Byte

    Const BlockOffset As Integer = 128 '= R/W = 0x0380
    Dim ChckSum As UInt16
    Dim k As Integer
    Dim RtrnVal As Byte = 0
    Dim RdWrRegNmbr As Integer = &H300 + BlockOffset

    Try

      MBVariable.MBWrRegBuf(RdWrRegNmbr + 0) = CnfgSnd45Prm.BlockInitMark '= =RW  0x0380 Block Init Mark 'DeInit mark 0x AA AA
      ' Zero in the checksum register here as well; the computed sum goes only to ChckSumBuf(8).
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 1) = 0                          '= =RW  0x0381 Block CheakSum
      If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then Exit Function

      MBVariable.MBWrRegBuf(RdWrRegNmbr + 2) = CnfgSnd45Prm.Snd4TypParam '= =RW  0x0382 Signals parameters Sn4,5   0xC400
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4LowAlrmLim), 0) '= =RW  0x0383 limit parameters Sn4
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4LowWarnLim), 0) '= =RW  0x0384 limit parameters Sn4
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4HighAlrmLim), 0) '= =RW  0x0385 limit parameters Sn4
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4HighWarnLim), 0) '= =RW  0x0386 limit parameters Sn4

      For k = 0 To 32 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 7 + k) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4Table(k)), 0) '= =RW  0x0387 0x03A6 noninear dependanse coeff.  ' 2 Byte zero Sn4
      Next

      For k = 0 To 8 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 39 + k) = CUShort(CUShort(CUShort(CnfgSnd45Prm.Snd4NameStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 39 + k) += CnfgSnd45Prm.Snd4NameStr(2 * k + 0) '= =RW  0x03A7 0x03AE signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 47 + k) = CUShort(CUShort(CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 47 + k) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * k + 0) '= =RW  0x03AF 0x03B7 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 56 + k) = CUShort(CUShort(CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 56 + k) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * k + 0) '= =RW  0x03B8 0x03C0 signal name MAX LEN=17 Под значением датчика
      Next

      MBVariable.MBWrRegBuf(RdWrRegNmbr + 65) = CnfgSnd45Prm.Snd5TypParam '= =RW  0x03C1 Signals parameters Sn4,5   0xC400
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5LowAlrmLim), 0) '= =RW  0x03C2 limit parameters Sn5
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5LowWarnLim), 0) '= =RW  0x03C3 limit parameters Sn5
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5HighAlrmLim), 0) '= =RW  0x03C4 limit parameters Sn5
      MBVariable.MBWrRegBuf(RdWrRegNmbr + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5HighWarnLim), 0) '= =RW  0x03C5 limit parameters Sn5

      For k = 0 To 32 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 70 + k) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5Table(k)), 0) '= =RW  0x03C6 0x03E5 noninear dependanse coeff.  ' 2 Byte zero Sn5
      Next

      For k = 0 To 8 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 102 + k) = CUShort(CUShort(CUShort(CnfgSnd45Prm.Snd5NameStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 102 + k) += CnfgSnd45Prm.Snd5NameStr(2 * k + 0) '= =RW  0x03E6 0x03ED signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 110 + k) = CUShort(CUShort(CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 110 + k) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * k + 0) '= =RW  0x03EE 0x03F6 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        MBVariable.MBWrRegBuf(RdWrRegNmbr + 119 + k) = CUShort(CUShort(CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * k + 1)) << 8) And &HFF00) : MBVariable.MBWrRegBuf(RdWrRegNmbr + 119 + k) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * k + 0) '= =RW  0x03F7 0x03FF signal name MAX LEN=17 Под значением датчика
      Next
      '127 16-b value   ' NOT USED

      ChckSum = 0
      ' Same byte sum as for the 0x0300 block, over registers 0x0382 to 0x03FF; the maximum of
      ' 64260 keeps it inside UInt16.
      For k = 0 + 2 To 128 - 1
        ChckSum += (MBVariable.MBWrRegBuf(RdWrRegNmbr + k) And &HFF) + (MBVariable.MBWrRegBuf(RdWrRegNmbr + k) >> 8)
      Next
      ChckSumBuf(8) = ChckSum

      RtrnVal = 1   'True
      Return RtrnVal

    Catch ex As Exception

      If BlckDbgInfoMsgBox Then MsgBox("InitGetCnfgSnd45Prm() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
      Return 0

    End Try

  End Function

#End Region 'DK3CnfgSnd45Prm =====================================================================================================================================================

#Region "DK3CnfgSnd67Prm ========================================================================================================================================================"

  ''' <summary>
  ''' Unpacks the third block, 0x0400..0x047F, into CnfgSnd67Prm, so MBRdRegBuf must reach index
  ''' 0x047F.
  ''' </summary>
  Private Function InitSetCnfgSnd67Prm() As Byte

    Const BlockOffset As Integer = 256 '= R/W = 0x0400
    Dim k As Integer
    Dim RtrnVal As Byte = 0
    Dim RdWrRegNmbr As Integer = &H300 + BlockOffset

    Try

      CnfgSnd67Prm.BlockInitMark = MBVariable.MBRdRegBuf(RdWrRegNmbr + 0)
      CnfgSnd67Prm.BlockChckSum = MBVariable.MBRdRegBuf(RdWrRegNmbr + 1)

      ' As in the other blocks, a missing 0xAAAA mark returns 0 with only the mark and checksum
      ' fields updated.
      If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then Exit Function

      CnfgSnd67Prm.Snd6TypParam = MBVariable.MBRdRegBuf(RdWrRegNmbr + 2)  '= =RW  0x0402 Signals parameters Sn6,7   0xC400
      CnfgSnd67Prm.Snd6LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 3)), 0)  '= =RW  0x0403 limit parameters Sn6
      CnfgSnd67Prm.Snd6LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 4)), 0)  '= =RW  0x0404 limit parameters Sn6
      CnfgSnd67Prm.Snd6HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 5)), 0)  '= =RW  0x0405 limit parameters Sn6
      CnfgSnd67Prm.Snd6HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 6)), 0)  '= =RW  0x0406 limit parameters Sn6

      For k = 0 To 32 - 1
        CnfgSnd67Prm.Snd6Table(k) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 7 + k)), 0)  '= =RW  0x0407 0x0426 noninear dependanse coeff.  ' 2 Byte zero Sn6
      Next
      'Signals names
      For k = 0 To 8 - 1
        CnfgSnd67Prm.Snd6NameStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 39 + k) And &HFF)        '= =RW  0x0427 0x042E signal name MAX LEN=16
        CnfgSnd67Prm.Snd6NameStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 39 + k) >> 8) And &HFF) '= =RW  0x0427 0x042E signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        CnfgSnd67Prm.Snd6LowAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 47 + k) And &HFF)        '= =RW  0x042F 0x0437 signal name MAX LEN=17 Под значением датчика
        CnfgSnd67Prm.Snd6LowAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 47 + k) >> 8) And &HFF) '= =RW  0x042F 0x0437 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        CnfgSnd67Prm.Snd6HighAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 56 + k) And &HFF)        '= =RW  0x0438 0x0440 signal name MAX LEN=17 Под значением датчика
        CnfgSnd67Prm.Snd6HighAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 56 + k) >> 8) And &HFF) '= =RW  0x0438 0x0440 signal name MAX LEN=17 Под значением датчика
      Next

      CnfgSnd67Prm.Snd7TypParam = MBVariable.MBRdRegBuf(RdWrRegNmbr + 65) '= =RW  0x0441 Signals parameters Sn7, Sn7     0xC400
      CnfgSnd67Prm.Snd7LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 66)), 0) '= =RW  0x0442 limit parameters Sn7 
      CnfgSnd67Prm.Snd7LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 67)), 0) '= =RW  0x0443 limit parameters Sn7 
      CnfgSnd67Prm.Snd7HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 68)), 0) '= =RW  0x0444 limit parameters Sn7 
      CnfgSnd67Prm.Snd7HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 69)), 0) '= =RW  0x0445 limit parameters Sn7 

      For k = 0 To 32 - 1
        CnfgSnd67Prm.Snd7Table(k) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBVariable.MBRdRegBuf(RdWrRegNmbr + 70 + k)), 0) '= =RW  0x0446 0x0465 noninear dependanse coeff.  ' 2 Byte zero Sn7
      Next
      'Signals names
      For k = 0 To 8 - 1
        CnfgSnd67Prm.Snd7NameStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 102 + k) And &HFF)        '= =RW  0x0466 0x046D signal name MAX LEN=16
        CnfgSnd67Prm.Snd7NameStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 102 + k) >> 8) And &HFF) '= =RW  0x0466 0x046D signal name MAX LEN=16
      Next

      For k = 0 To 9 - 1
        CnfgSnd67Prm.Snd7LowAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 110 + k) And &HFF)        '= =RW  0x046E 0x0476 signal name MAX LEN=17 Под значением датчика
        CnfgSnd67Prm.Snd7LowAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 110 + k) >> 8) And &HFF) '= =RW  0x046E 0x0476 signal name MAX LEN=17 Под значением датчика
      Next
      For k = 0 To 9 - 1
        CnfgSnd67Prm.Snd7HighAlrmStr(2 * k + 0) = CByte(MBVariable.MBRdRegBuf(RdWrRegNmbr + 119 + k) And &HFF)        '= =RW  0x0477 0x047F signal name MAX LEN=17 Под значением датчика
        CnfgSnd67Prm.Snd7HighAlrmStr(2 * k + 1) = CByte((MBVariable.MBRdRegBuf(RdWrRegNmbr + 119 + k) >> 8) And &HFF) '= =RW  0x0477 0x047F signal name MAX LEN=17 Под значением датчика
      Next
      '127 16-b value   ' NOT USED

      RtrnVal = 1
      Return RtrnVal

    Catch ex As Exception

      If BlckDbgInfoMsgBox Then MsgBox("InitSetCnfgSnd67Prm() : ---> " & ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
      Return 0

    End Try

  End Function

#End Region 'DK3CnfgSnd67Prm =====================================================================================================================================================

End Class
End Namespace
