' Moves data between 16-bit register arrays and the byte buffer DK124_ConfigBuffer, and reads or
' changes single bits in register values. ConvertParametersToByte unpacks MBRdRegBuf into the
' buffer low byte first, and ConvertParametersToInt packs the buffer back into MBWrRegBuf, so a
' read, edit and write cycle passes through the buffer in that order. GetParameterAddress turns a
' parameter name into an address, and GetBitValue turns a bit suffix into a bit number that
' SetClearBIT and GetBitParameterValue can use.
Imports D9001D.Module_D9001D
Imports D9001D.Module_DKM_411
Imports D9001D.Module_DK122_124

Imports System.Data.OleDb
Imports System.Math
Imports System.Threading.Thread
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_430
  Inherits System.Windows.Forms.Form

#Region "--> Constant Measure Module "

#Region " <Functions,Methods&Subroutines> "
  '*********************************************************************************
  'Re_Allign array readbuf_430 -> array writebuf_430
  '*********************************************************************************
  Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)

    For i As Integer = 0 To Length - 1
      ' The target index depends on the absolute position, so each character lands in the other
      ' byte of its 16-bit pair: with addr 4 and "AB", 'A' goes to index 5 and 'B' to index 4.
      If ((addr + i) Mod 2) = 0 Then
        sourceArry(addr + (i + 1)) = AscW(charArry(i))
      Else
        sourceArry(addr + (i - 1)) = AscW(charArry(i))
      End If
    Next

  End Sub

  '*********************************************************************************
  'Convert byte buffer -> string
  '*********************************************************************************
  Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String

    Dim str As String = ""

    ' Bytes are read in stored order with no pair swap, one character per byte.
    For i As Integer = 0 To Length - 1
      str &= ChrW(sourceArry(addr + i))
    Next

    Return str

  End Function

  '*********************************************************************************
  'Convert parameters to DK124_ConfigBuffer
  '*********************************************************************************
  Private Sub ConvertParametersToByte()

    Dim ofs As Integer = 0

    ' Each register fills two buffer bytes, low byte at the even index: register i value &H1234
    ' gives byte 2i = &H34 and byte 2i+1 = &H12.
    For i As Integer = 0 To (DK124_ConfigBuffer.Length / 2) - 1
      DK124_ConfigBuffer((i * 2) + 1) = CByte(CUShort(MBRdRegBuf(i)) >> 8)
      DK124_ConfigBuffer(i * 2) = CByte(MBRdRegBuf(i) And &HFF)
      ofs = i
    Next
    ofs = 0

  End Sub

  '*********************************************************************************
  'Convert DK124_ConfigBuffer to parameters
  '*********************************************************************************
  Private Sub ConvertParametersToInt()
    Dim ofs As Integer = 0

    For i As Integer = 0 To (DK124_ConfigBuffer.Length / 2) - 1
      ' Reverses the packing above but writes into MBWrRegBuf: bytes &H34 and &H12 give &H1234.
      MBWrRegBuf(i) = (CUShort(CUShort(DK124_ConfigBuffer(i * 2 + 1)) << 8) Or CUShort(DK124_ConfigBuffer(i * 2)))
    Next

  End Sub

  '*********************************************************************************
  'Write ReadRegister to WriteRegister
  '*********************************************************************************
  Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UShort, ByRef WrReg() As UShort)
    ' Copies up to RdReg's upper bound, so WrReg must be at least as long as RdReg.
    For i As Integer = 0 To UBound(RdReg)
      WrReg(i) = RdReg(i)
    Next
  End Sub


  '*********************************************************************************
  'MBClear bit
  '*********************************************************************************
  Private Sub SetClearBIT(ByRef dstVal As UShort, ByVal setVal As Integer, ByVal Bit As Integer)

    ' Bit must be 0 to 15 for the mask to fit a UShort; bit 3 gives mask &H0008 and clearing mask
    ' &HFFF7.
    Dim lSrcMask As UShort = CUShort(1 << Bit)
    Dim lDstMask As UShort = lSrcMask Xor &HFFFF

    ' Any positive setVal sets the bit; zero or a negative value clears it.
    If setVal > 0 Then
      dstVal = (dstVal Or lSrcMask)
    Else
      dstVal = (dstVal And lDstMask)
    End If

  End Sub

  '*********************************************************************************
  Private Function GetBitParameterValue(ByRef srcVal As UShort, ByVal Bit As Integer) As Integer

    Dim cnt As Integer = 0
    Dim lSrcMask As UShort = CUShort(1 << Bit)
    Dim lDstMask As UShort = (lSrcMask Xor &HFFFF)

    ' Returns 1 when the bit is set and 0 otherwise; srcVal is only read.
    If (srcVal And lSrcMask) > 0 Then
      cnt = 1
    End If

    Return cnt

  End Function

  '*********************************************************************************
  Private Function GetBitValue(ByVal str As String) As Integer

    Dim bitval As Integer = -1

    ' Maps the suffixes _BIT0d to _BIT15d to bit numbers; any other text gives -1, which is not a
    ' usable Bit for the helpers above.
    Select Case str
      Case "_BIT0d"
        bitval = 0
      Case "_BIT1d"
        bitval = 1
      Case "_BIT2d"
        bitval = 2
      Case "_BIT3d"
        bitval = 3
      Case "_BIT4d"
        bitval = 4
      Case "_BIT5d"
        bitval = 5
      Case "_BIT6d"
        bitval = 6
      Case "_BIT7d"
        bitval = 7
      Case "_BIT8d"
        bitval = 8
      Case "_BIT9d"
        bitval = 9
      Case "_BIT10d"
        bitval = 10
      Case "_BIT11d"
        bitval = 11
      Case "_BIT12d"
        bitval = 12
      Case "_BIT13d"
        bitval = 13
      Case "_BIT14d"
        bitval = 14
      Case "_BIT15d"
        bitval = 15
      Case Else
        bitval = -1
    End Select

    Return bitval

  End Function

  '*********************************************************************************
  Private Function GetParameterAddress(ByVal Str As String) As Integer

    Dim addr As Integer = -1
    Dim row As DataRow

    ' Column 1 holds the name compared with Str and column 2 holds the address; the first matching
    ' row wins, and no match returns -1.
    For Each row In DT_Config.Tables("ParameterCollection").Rows
      If row.Item(1) = Str Then
        addr = row.Item(2)
        Exit For
      End If
    Next

    Return addr

  End Function

#End Region

#End Region

End Class
End Namespace
