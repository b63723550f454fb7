' Moves the configuration text of twenty-four byte arrays between two 128-register blocks in the
' shared buffers MBRdRegBuf and MBWrRegBuf. Each block holds a marker register that must equal
' &HAAAA, then a checksum register, then registers 2 to 127. Those registers carry twelve 21-byte
' strings as one continuous byte stream, with the low byte first in each register. The InitSet
' functions unpack a received block into CnfgInStr1Prm or CnfgInStr2Prm. The InitGet functions
' pack those structures back into the write buffer and store a byte-sum checksum in ChckSumBuf.
' Each function returns 1 on success and 0 when the marker does not match or an exception is
' caught.
Option Strict Off
Option Explicit On

Imports System.Math


Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the marker, the checksum and DigIN01Str to DigIN12Str. InitSetCnfgInStr1Prm fills it
	''' from registers 1408 to 1535, and InitGetCnfgInStr1Prm reads it back.
	''' </summary>
	Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr
	''' <summary>
	''' Same role as CnfgInStr1Prm for DigIN13Str to DigIN24Str, using registers 1536 to 1663.
	''' </summary>
	Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
	
#Region "General Settings"

    ''' <summary>
    ''' Unpacks block 1 from MBRdRegBuf into CnfgInStr1Prm and returns 1, or 0 if the marker is
    ''' wrong or an exception occurs.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Dim RetVal As Byte
        Dim i As Integer
        Dim RegIdx As Integer

        Try

            RetVal = 0s

            ' Block 1 spans 128 registers, 1408 to 1535, and block 2 starts right after it at
            ' 1536.
            RegIdx = 1408

            ' Marker and checksum are stored before the marker test. On a mismatch the structure
            ' therefore holds the new marker and checksum but keeps its previous strings. The
            ' stored checksum is never compared with the data here.
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(RegIdx + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(RegIdx + 1)
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA&) Then
                Return (RetVal)
            End If

            ' Each string has 21 bytes, and each pair of strings shares 21 registers as one
            ' 42-byte stream. An odd-numbered string starting at offset k uses registers k to k+9
            ' for bytes 0 to 19 and the low byte of k+10 for byte 20. The following even-numbered
            ' string takes the high byte of k+10 as byte 0 and registers k+11 to k+20 as bytes 1
            ' to 20. For example, with i = 3, register 1408+13+3 = 1424 supplies DigIN02Str(7)
            ' from its low byte and DigIN02Str(8) from its high byte.
            For i = 0 To 9

                ' The low byte goes to the even index, and the high byte, shifted down by 8, goes
                ' to the next index.
                CnfgInStr1Prm.DigIN01Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 2 + i) And &HFF)
                CnfgInStr1Prm.DigIN01Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 2 + i) >> 8) And &HFF))
                ' Even-numbered strings are shifted by one index because their byte 0 sits in the
                ' register shared with the previous string's last byte.
                CnfgInStr1Prm.DigIN02Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 13 + i) And &HFF)
                CnfgInStr1Prm.DigIN02Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 13 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN03Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 23 + i) And &HFF)
                CnfgInStr1Prm.DigIN03Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 23 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN04Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 34 + i) And &HFF)
                CnfgInStr1Prm.DigIN04Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 34 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN05Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 44 + i) And &HFF)
                CnfgInStr1Prm.DigIN05Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 44 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN06Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 55 + i) And &HFF)
                CnfgInStr1Prm.DigIN06Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 55 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN07Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 65 + i) And &HFF)
                CnfgInStr1Prm.DigIN07Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 65 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN08Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 76 + i) And &HFF)
                CnfgInStr1Prm.DigIN08Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 76 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN09Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 86 + i) And &HFF)
                CnfgInStr1Prm.DigIN09Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 86 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN10Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 97 + i) And &HFF)
                CnfgInStr1Prm.DigIN10Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 97 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN11Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 107 + i) And &HFF)
                CnfgInStr1Prm.DigIN11Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 107 + i) >> 8) And &HFF))
                CnfgInStr1Prm.DigIN12Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 118 + i) And &HFF)
                CnfgInStr1Prm.DigIN12Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 118 + i) >> 8) And &HFF))

            Next

            ' Registers 12, 33, 54, 75, 96 and 117 straddle two strings: the low byte is byte 20
            ' of the odd string and the high byte is byte 0 of the next. The arrays therefore need
            ' at least 21 elements; shorter ones raise an exception that makes the function return
            ' 0.
            CnfgInStr1Prm.DigIN01Str(20) = CByte(MBRdRegBuf(RegIdx + 12) And &HFF)
            CnfgInStr1Prm.DigIN02Str(0) = CByte(((MBRdRegBuf(RegIdx + 12) >> 8) And &HFF))
            CnfgInStr1Prm.DigIN03Str(20) = CByte(MBRdRegBuf(RegIdx + 33) And &HFF)
            CnfgInStr1Prm.DigIN04Str(0) = CByte(((MBRdRegBuf(RegIdx + 33) >> 8) And &HFF))
            CnfgInStr1Prm.DigIN05Str(20) = CByte(MBRdRegBuf(RegIdx + 54) And &HFF)
            CnfgInStr1Prm.DigIN06Str(0) = CByte(((MBRdRegBuf(RegIdx + 54) >> 8) And &HFF))
            CnfgInStr1Prm.DigIN07Str(20) = CByte(MBRdRegBuf(RegIdx + 75) And &HFF)
            CnfgInStr1Prm.DigIN08Str(0) = CByte(((MBRdRegBuf(RegIdx + 75) >> 8) And &HFF))
            CnfgInStr1Prm.DigIN09Str(20) = CByte(MBRdRegBuf(RegIdx + 96) And &HFF)
            CnfgInStr1Prm.DigIN10Str(0) = CByte(((MBRdRegBuf(RegIdx + 96) >> 8) And &HFF))
            CnfgInStr1Prm.DigIN11Str(20) = CByte(MBRdRegBuf(RegIdx + 117) And &HFF)
            CnfgInStr1Prm.DigIN12Str(0) = CByte(((MBRdRegBuf(RegIdx + 117) >> 8) And &HFF))

            ' Reached only after all 126 data registers have been copied.
            RetVal = 1s
            Return (RetVal)

        Catch ex As Exception

            ' The error is shown only when TraceFlg is set; otherwise the failure shows only
            ' through the 0 return value.
            If TraceFlg = True Then
            MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception, such as an index past the end of a buffer or array, ends here. Bytes
            ' already copied before it stay in the structure.
            Return (0s)

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgInStr1Prm into MBWrRegBuf in the same layout InitSetCnfgInStr1Prm reads, then sums
    ''' the data bytes into ChckSumBuf(12).
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte
        Dim RetVal As Byte
        Dim CheckSum As UShort
        Dim i As Integer
        Dim RegIdx As Integer

        Try

            RetVal = 0s

            RegIdx = 1408

            ' The marker is written and the checksum register cleared before the marker test. A
            ' mismatch therefore still changes these two registers but leaves registers 2 to 127
            ' and ChckSumBuf(12) untouched.
            MBWrRegBuf(RegIdx + 0) = CnfgInStr1Prm.BlockInitMark
            MBWrRegBuf(RegIdx + 1) = 0

            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA&) Then
                Return (RetVal)
            End If

            ' Mirrors the unpack loop: each register is the low byte plus the high byte shifted
            ' left by 8. For example, bytes &H12 at the even index and &H34 at the next give
            ' &H3412.
            For i = 0 To 9

                MBWrRegBuf(RegIdx + 2 + i) = CUShort(CnfgInStr1Prm.DigIN01Str(2 * (i)) And &HFF)
                ' The += adds onto the value just assigned. The low part is masked to &HFF and the
                ' high part to &HFF00, so the bits never overlap and the sum equals a bitwise OR.
                MBWrRegBuf(RegIdx + 2 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN01Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 13 + i) = CUShort(CnfgInStr1Prm.DigIN02Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 13 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 23 + i) = CUShort(CnfgInStr1Prm.DigIN03Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 23 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN03Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 34 + i) = CUShort(CnfgInStr1Prm.DigIN04Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 34 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 44 + i) = CUShort(CnfgInStr1Prm.DigIN05Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 44 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN05Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 55 + i) = CUShort(CnfgInStr1Prm.DigIN06Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 55 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 65 + i) = CUShort(CnfgInStr1Prm.DigIN07Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 65 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN07Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 76 + i) = CUShort(CnfgInStr1Prm.DigIN08Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 76 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 86 + i) = CUShort(CnfgInStr1Prm.DigIN09Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 86 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN09Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 97 + i) = CUShort(CnfgInStr1Prm.DigIN10Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 97 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 107 + i) = CUShort(CnfgInStr1Prm.DigIN11Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 107 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN11Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 118 + i) = CUShort(CnfgInStr1Prm.DigIN12Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 118 + i) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(2 * (i) + 2)) << 8) And &HFF00)

            Next

            ' The straddling registers combine byte 20 of one string with byte 0 of the next,
            ' matching the unpack order so a pack followed by an unpack returns the same bytes.
            MBWrRegBuf(RegIdx + 12) = CUShort(CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 12) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 33) = CUShort(CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 33) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 54) = CUShort(CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 54) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 75) = CUShort(CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 75) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 96) = CUShort(CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 96) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 117) = CUShort(CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 117) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00)

            ' The checksum is the plain sum of the 252 data bytes in registers 2 to 127; the
            ' marker and checksum registers are excluded. The largest possible sum, 252 × 255 =
            ' 64260, fits in a UShort, so it cannot overflow. For example, a register holding
            ' &H0102 adds 1 + 2 = 3.
            CheckSum = 0
            For i = 2 To 127
                CheckSum += CUShort(MBWrRegBuf(RegIdx + i) And &HFF)
                CheckSum += CUShort((MBWrRegBuf(RegIdx + i) >> 8) And &HFF)
            Next
            ' The result goes to slot 12 of ChckSumBuf rather than into register 1, which this
            ' function leaves at 0.
            ChckSumBuf(12) = CheckSum

            RetVal = 1s
            Return (RetVal)

        Catch ex As Exception

            If TraceFlg = True Then
            MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Registers written before the exception keep their new values, and ChckSumBuf(12) is
            ' not updated.
            Return (0s)

        End Try

    End Function

    ''' <summary>
    ''' Unpacks block 2 the same way as block 1, filling DigIN13Str to DigIN24Str in CnfgInStr2Prm.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Dim RetVal As Byte
        Dim i As Integer
        Dim RegIdx As Integer

        Try

            RetVal = 0s

            ' Block 2 uses the same relative offsets as block 1, based at 1536.
            RegIdx = 1536

            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(RegIdx + 0)
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(RegIdx + 1)
            ' As in block 1, the new marker and checksum are already stored when this test fails,
            ' while the strings keep their earlier contents.
            If (CnfgInStr2Prm.BlockInitMark <> &HAAAA&) Then
                Return (RetVal)
            End If

            ' Strings 13 and 14 share registers 2 to 22, 15 and 16 share 23 to 43, and so on up to
            ' 23 and 24 in 107 to 127.
            For i = 0 To 9

                CnfgInStr2Prm.DigIN13Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 2 + i) And &HFF)
                CnfgInStr2Prm.DigIN13Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 2 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN14Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 13 + i) And &HFF)
                CnfgInStr2Prm.DigIN14Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 13 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN15Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 23 + i) And &HFF)
                CnfgInStr2Prm.DigIN15Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 23 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN16Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 34 + i) And &HFF)
                CnfgInStr2Prm.DigIN16Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 34 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN17Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 44 + i) And &HFF)
                CnfgInStr2Prm.DigIN17Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 44 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN18Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 55 + i) And &HFF)
                CnfgInStr2Prm.DigIN18Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 55 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN19Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 65 + i) And &HFF)
                CnfgInStr2Prm.DigIN19Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 65 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN20Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 76 + i) And &HFF)
                CnfgInStr2Prm.DigIN20Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 76 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN21Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 86 + i) And &HFF)
                CnfgInStr2Prm.DigIN21Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 86 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN22Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 97 + i) And &HFF)
                CnfgInStr2Prm.DigIN22Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 97 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN23Str(2 * (i)) = CByte(MBRdRegBuf(RegIdx + 107 + i) And &HFF)
                CnfgInStr2Prm.DigIN23Str(2 * (i) + 1) = CByte(((MBRdRegBuf(RegIdx + 107 + i) >> 8) And &HFF))
                CnfgInStr2Prm.DigIN24Str(2 * (i) + 1) = CByte(MBRdRegBuf(RegIdx + 118 + i) And &HFF)
                CnfgInStr2Prm.DigIN24Str(2 * (i) + 2) = CByte(((MBRdRegBuf(RegIdx + 118 + i) >> 8) And &HFF))

            Next

            ' These six registers each join byte 20 of an odd-numbered string with byte 0 of the
            ' following even-numbered string.
            CnfgInStr2Prm.DigIN13Str(20) = CByte(MBRdRegBuf(RegIdx + 12) And &HFF)
            CnfgInStr2Prm.DigIN14Str(0) = CByte(((MBRdRegBuf(RegIdx + 12) >> 8) And &HFF))
            CnfgInStr2Prm.DigIN15Str(20) = CByte(MBRdRegBuf(RegIdx + 33) And &HFF)
            CnfgInStr2Prm.DigIN16Str(0) = CByte(((MBRdRegBuf(RegIdx + 33) >> 8) And &HFF))
            CnfgInStr2Prm.DigIN17Str(20) = CByte(MBRdRegBuf(RegIdx + 54) And &HFF)
            CnfgInStr2Prm.DigIN18Str(0) = CByte(((MBRdRegBuf(RegIdx + 54) >> 8) And &HFF))
            CnfgInStr2Prm.DigIN19Str(20) = CByte(MBRdRegBuf(RegIdx + 75) And &HFF)
            CnfgInStr2Prm.DigIN20Str(0) = CByte(((MBRdRegBuf(RegIdx + 75) >> 8) And &HFF))
            CnfgInStr2Prm.DigIN21Str(20) = CByte(MBRdRegBuf(RegIdx + 96) And &HFF)
            CnfgInStr2Prm.DigIN22Str(0) = CByte(((MBRdRegBuf(RegIdx + 96) >> 8) And &HFF))
            CnfgInStr2Prm.DigIN23Str(20) = CByte(MBRdRegBuf(RegIdx + 117) And &HFF)
            CnfgInStr2Prm.DigIN24Str(0) = CByte(((MBRdRegBuf(RegIdx + 117) >> 8) And &HFF))

            RetVal = 1s
            Return (RetVal)

        Catch ex As Exception

            ' The message appears only when TraceFlg is set; callers otherwise see just the 0
            ' result.
            If TraceFlg = True Then
            MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return (0s)

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgInStr2Prm into MBWrRegBuf from 1536 on and stores the byte-sum checksum in
    ''' ChckSumBuf(13).
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Dim RetVal As Byte
        Dim CheckSum As UShort
        Dim i As Integer
        Dim RegIdx As Integer

        Try

            RetVal = 0s

            RegIdx = 1536

            ' As in block 1, these two registers change even when the marker test below fails.
            MBWrRegBuf(RegIdx + 0) = CnfgInStr2Prm.BlockInitMark
            MBWrRegBuf(RegIdx + 1) = 0

            If (CnfgInStr2Prm.BlockInitMark <> &HAAAA&) Then
                Return (RetVal)
            End If

            ' Same packing as block 1: low byte from the even index, high byte from the next, with
            ' even-numbered strings shifted by one.
            For i = 0 To 9

                MBWrRegBuf(RegIdx + 2 + i) = CUShort(CnfgInStr2Prm.DigIN13Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 2 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN13Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 13 + i) = CUShort(CnfgInStr2Prm.DigIN14Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 13 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 23 + i) = CUShort(CnfgInStr2Prm.DigIN15Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 23 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN15Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 34 + i) = CUShort(CnfgInStr2Prm.DigIN16Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 34 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 44 + i) = CUShort(CnfgInStr2Prm.DigIN17Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 44 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN17Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 55 + i) = CUShort(CnfgInStr2Prm.DigIN18Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 55 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 65 + i) = CUShort(CnfgInStr2Prm.DigIN19Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 65 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN19Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 76 + i) = CUShort(CnfgInStr2Prm.DigIN20Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 76 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 86 + i) = CUShort(CnfgInStr2Prm.DigIN21Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 86 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN21Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 97 + i) = CUShort(CnfgInStr2Prm.DigIN22Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 97 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(2 * (i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 107 + i) = CUShort(CnfgInStr2Prm.DigIN23Str(2 * (i)) And &HFF)
                MBWrRegBuf(RegIdx + 107 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN23Str(2 * (i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(RegIdx + 118 + i) = CUShort(CnfgInStr2Prm.DigIN24Str(2 * (i) + 1) And &HFF)
                MBWrRegBuf(RegIdx + 118 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(2 * (i) + 2)) << 8) And &HFF00)

            Next

            ' The shared registers are rebuilt from the boundary bytes of each string pair, in the
            ' same order the unpack reads them.
            MBWrRegBuf(RegIdx + 12) = CUShort(CnfgInStr2Prm.DigIN13Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 12) += CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 33) = CUShort(CnfgInStr2Prm.DigIN15Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 33) += CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 54) = CUShort(CnfgInStr2Prm.DigIN17Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 54) += CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 75) = CUShort(CnfgInStr2Prm.DigIN19Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 75) += CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 96) = CUShort(CnfgInStr2Prm.DigIN21Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 96) += CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00)
            MBWrRegBuf(RegIdx + 117) = CUShort(CnfgInStr2Prm.DigIN23Str(20) And &HFF)
            MBWrRegBuf(RegIdx + 117) += CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00)

            ' Sum of the 252 data bytes of block 2, at most 64260, so the UShort never overflows.
            CheckSum = 0
            For i = 2 To 127
                CheckSum += CUShort(MBWrRegBuf(RegIdx + i) And &HFF)
                CheckSum += CUShort((MBWrRegBuf(RegIdx + i) >> 8) And &HFF)
            Next
            ' Block 2's checksum uses slot 13, next to block 1's slot 12; register 1 of the block
            ' stays 0.
            ChckSumBuf(13) = CheckSum

            RetVal = 1s
            Return (RetVal)

        Catch ex As Exception

            If TraceFlg = True Then
            MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return (0s)

        End Try

    End Function

#End Region

End Class
End Namespace
