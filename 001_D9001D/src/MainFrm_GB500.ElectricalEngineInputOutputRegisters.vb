' Moves four blocks of configuration parameters between the form's register buffers and the
' electrical, engine, extra and digital IO parameter structures. Each block spans 128 registers,
' starting at 128, 256, 384 and 512. Register 0 of a block holds the marker 43690 and register 1 a
' checksum slot. Each InitSet function copies words from MBRdRegBuf into its structure. Each
' InitGet function packs the structure back into MBWrRegBuf at matching offsets and keeps a
' byte-sum checksum in ChckSumBuf, so a layout change in one function must be mirrored in its
' partner.
Option Strict Off
Option Explicit On

Namespace D9001D
Partial Public Class MainFrm_GB500
	Inherits System.Windows.Forms.Form

	'#############################################################################
	'#
	'#   Filename: MainFrm_GB500.frm
	'#
	'#   Function: Configuration Parmas. Init Set and Get Functions
	'#
	'#############################################################################

	'-------------------------------------------------------------------------------
	'
	' Filename: MainFrm_GB500.vb
	'
	' Description: Configuration Parmas. Init Set and Get Functions
	'
	'-------------------------------------------------------------------------------

	Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

	''' <summary>
	''' Holds the per-block checksums from the InitGet functions: index 2 electrical, 3 engine, 4
	''' extra, 5 digital IO. It must already hold at least six elements before any InitGet runs,
	''' because these functions only assign into it; an unallocated array throws, and the Catch then
	''' returns 0.
	''' </summary>
	Dim ChckSumBuf() As UInt16

    '-------------------------------------------------------------------------------
    '
    ' Function: InitSetCnfgElcPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Set Electrical Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitSetCnfgElcPrm() As Byte

        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try

            ' RetVal is a Byte, so False stores 0 here. The function returns 0 on a marker
            ' mismatch or any exception, and 1 on success.
            RetVal = False

            n = 128 'Elec configuration params start at register 128

            ' The checksum word is copied into the structure as it stands. Only the marker decides
            ' whether the parameters are loaded.
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(n + 0) 'Sync marker 
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(n + 1) 'Block cksum

            'Check for Elec sync marker
            If (CnfgElcPrm.BlockInitMark <> 43690) Then
                ' By this point the marker and checksum fields are already overwritten, but no
                ' parameter array has been touched, so the structure keeps its earlier parameter
                ' values.
                InitSetCnfgElcPrm = RetVal
                Exit Function
            End If

            ' Registers n+2 to n+17 go one word per parameter into DRegParam, unlike the extra
            ' block, which joins register pairs into 32-bit values.
            For i = 0 To 15 '16 words of double params
                CnfgElcPrm.DRegParam(i) = MBRdRegBuf(n + 2 + i)
            Next i

            ' SRegParam fills n+18 to n+77, leaving n+78 to n+119 for the four text fields.
            For i = 0 To 59 '60 words of int params
                CnfgElcPrm.SRegParam(i) = MBRdRegBuf(n + 18 + i)
            Next i

            ' Unpacks two 21-byte text fields into each run of 21 registers, low byte first.
            ' Server name 1 takes bytes 0 to 19 from n+78 to n+87. Server name 2 takes bytes 1 to
            ' 20 from n+89 to n+98. Account and password follow the same scheme in n+99 to n+119.
            ' Example: a register holding &H4241 gives &H41 at the even index and &H42 at the next
            ' one.
            For i = 0 To 9
                CnfgElcPrm.EMailServerName1(2 * i) = MBRdRegBuf(n + 78 + i) And &HFF

                CnfgElcPrm.EMailServerName1(2 * i + 1) = ((MBRdRegBuf(n + 78 + i) >> 8) And &HFF)

                CnfgElcPrm.EMailServerName2(2 * i + 1) = MBRdRegBuf(n + 89 + i) And &HFF

                CnfgElcPrm.EMailServerName2(2 * i + 2) = ((MBRdRegBuf(n + 89 + i) >> 8) And &HFF)

                CnfgElcPrm.EMailAccntName(2 * i) = MBRdRegBuf(n + 99 + i) And &HFF

                CnfgElcPrm.EMailAccntName(2 * i + 1) = ((MBRdRegBuf(n + 99 + i) >> 8) And &HFF)

                CnfgElcPrm.EMailPswrd(2 * i + 1) = MBRdRegBuf(n + 110 + i) And &HFF

                CnfgElcPrm.EMailPswrd(2 * i + 2) = ((MBRdRegBuf(n + 110 + i) >> 8) And &HFF)
            Next

            ' Registers n+88 and n+109 are each split across two fields: low half to byte 20 of
            ' the first field, high half to byte 0 of the second. That is why the loop skips these
            ' indexes.
            CnfgElcPrm.EMailServerName1(20) = MBRdRegBuf(n + 88) And &HFF
            CnfgElcPrm.EMailServerName2(0) = ((MBRdRegBuf(n + 88) >> 8) And &HFF)
            CnfgElcPrm.EMailAccntName(20) = MBRdRegBuf(n + 109) And &HFF
            CnfgElcPrm.EMailPswrd(0) = ((MBRdRegBuf(n + 109) >> 8) And &HFF)

            ' --- GC system params flags --- (120 - 127) ---
            For i = 0 To 7 '8 words of flag params
                ' The flag words n+120 to n+127 close the 128-register block.
                CnfgElcPrm.BitParam(i) = MBRdRegBuf(n + 120 + i)
            Next i

            RetVal = 1

            InitSetCnfgElcPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgElcPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitGetCnfgElcPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Get Electrical Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitGetCnfgElcPrm() As Byte

        Dim CkSumByte As UInt16
        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try

            RetVal = False

            n = 128 'Elec configuration params start at register 128

            ' The marker is written out even when it is wrong, and n+1 is zeroed. On a mismatch
            ' only these two registers change before the function returns 0.
            MBWrRegBuf(n + 0) = CnfgElcPrm.BlockInitMark 'Sync marker
            MBWrRegBuf(n + 1) = 0 'Block cksum - Set 0 - for cksum calculation below

            'Check for Elec sync marker
            If (CnfgElcPrm.BlockInitMark <> 43690) Then
                InitGetCnfgElcPrm = RetVal
                Exit Function
            End If

            ' Offsets mirror InitSetCnfgElcPrm: n+2 to n+17 for DRegParam and n+18 to n+77 for
            ' SRegParam.
            For i = 0 To 15 '16 words of double params
                MBWrRegBuf(n + 2 + i) = CnfgElcPrm.DRegParam(i)
            Next i

            For i = 0 To 59 '60 words of int params
                MBWrRegBuf(n + 18 + i) = CnfgElcPrm.SRegParam(i)
            Next i

            For i = 0 To 9
                ' Rebuilds each register from two bytes, with the byte at the even index in the
                ' low half. For example, &H41 and &H42 give &H41 + &H4200 = &H4241. The byte is
                ' widened with CUShort before the shift, because shifting a Byte by 8 would not
                ' move it into the high half.
                MBWrRegBuf(n + 78 + i) = CnfgElcPrm.EMailServerName1(2 * i) And &HFF

                MBWrRegBuf(n + 78 + i) += ((CUShort(CnfgElcPrm.EMailServerName1(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(n + 89 + i) = CnfgElcPrm.EMailServerName2(2 * i + 1) And &HFF

                MBWrRegBuf(n + 89 + i) += ((CUShort(CnfgElcPrm.EMailServerName2(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(n + 99 + i) = CnfgElcPrm.EMailAccntName(2 * i) And &HFF

                MBWrRegBuf(n + 99 + i) += ((CUShort(CnfgElcPrm.EMailAccntName(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(n + 110 + i) = CnfgElcPrm.EMailPswrd(2 * i + 1) And &HFF

                MBWrRegBuf(n + 110 + i) += ((CUShort(CnfgElcPrm.EMailPswrd(2 * i + 2)) << 8) And &HFF00)
            Next

            ' The shared registers are packed after the loop: byte 20 of the first field goes in
            ' the low half and byte 0 of the second field in the high half, matching the reader.
            MBWrRegBuf(n + 88) = CnfgElcPrm.EMailServerName1(20) And &HFF

            MBWrRegBuf(n + 88) += ((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00)

            MBWrRegBuf(n + 109) = CnfgElcPrm.EMailAccntName(20) And &HFF

            MBWrRegBuf(n + 109) += ((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00)

            ' --- GC system params flags --- (120 - 127) ---
            For i = 0 To 7 '8 words of flag params
                MBWrRegBuf(n + 120 + i) = CnfgElcPrm.BitParam(i)
            Next i

            ' Sums the low and high byte of every word from n+2 to n+127. For 16-bit values, 126
            ' words give at most 126 × 510 = 64260, which fits in the UInt16. Registers n+0 and
            ' n+1 are excluded, and n+1 stays 0 in the buffer because the total goes only to
            ' ChckSumBuf.
            CkSumByte = 0

            For i = 2 To 127

                CkSumByte += (MBWrRegBuf(n + i) And &HFF) + (MBWrRegBuf(n + i) >> 8)

            Next i

            ChckSumBuf(2) = CkSumByte

            RetVal = 1

            InitGetCnfgElcPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgElcPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitSetCnfgEngPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Set Engine Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitSetCnfgEngPrm() As Byte

        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try
            RetVal = False

            ' The engine block uses the same marker, checksum and flag positions as the electrical
            ' block, but has no text fields.
            n = 256 'Engine configuration params start at register 256

            CnfgEngPrm.BlockInitMark = MBRdRegBuf(n + 0) 'Sync marker 
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(n + 1) 'Block cksum

            'Check for sync marker
            If (CnfgEngPrm.BlockInitMark <> 43690) Then
                InitSetCnfgEngPrm = RetVal
                Exit Function
            End If

            For i = 0 To 15 '16 words of double params
                CnfgEngPrm.DRegParam(i) = MBRdRegBuf(n + 2 + i)
            Next i

            ' 102 int words fill n+18 to n+119. With the 16 D words and 8 flag words, every
            ' register from n+2 to n+127 is used.
            For i = 0 To 101 '102 words of int params
                CnfgEngPrm.SRegParam(i) = MBRdRegBuf(n + 18 + i)
            Next i

            ' --- GC system params flags --- (120 - 127) ---
            For i = 0 To 7 '8 words of flag params
                CnfgEngPrm.BitParam(i) = MBRdRegBuf(n + 120 + i)
            Next i

            RetVal = 1

            InitSetCnfgEngPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, such as an index past the end of a register buffer or structure
            ' array, makes the function return 0.
            InitSetCnfgEngPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitGetCnfgEngPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Get Engine Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitGetCnfgEngPrm() As Byte

        Dim CkSumByte As UInt16
        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try

            RetVal = False

            n = 256 'Engine configuration params start at register 256

            MBWrRegBuf(n + 0) = CnfgEngPrm.BlockInitMark 'Sync marker
            ' As in the electrical block, the marker and a zero checksum are already in MBWrRegBuf
            ' if the marker test fails.
            MBWrRegBuf(n + 1) = 0 'Block cksum - Set 0 - for cksum calculation below

            'Check for sync marker
            If (CnfgEngPrm.BlockInitMark <> 43690) Then
                InitGetCnfgEngPrm = RetVal
                Exit Function
            End If

            For i = 0 To 15 '16 words of double params
                MBWrRegBuf(n + 2 + i) = CnfgEngPrm.DRegParam(i)
            Next i

            ' Same 102-word span as InitSetCnfgEngPrm, n+18 to n+119, so the two stay symmetric.
            For i = 0 To 101 '102 words of int params
                MBWrRegBuf(n + 18 + i) = CnfgEngPrm.SRegParam(i)
            Next i

            ' --- GC system params flags --- (120 - 127) ---
            For i = 0 To 7 '8 words of flag params
                MBWrRegBuf(n + 120 + i) = CnfgEngPrm.BitParam(i)
            Next i

            ' Same byte sum over n+2 to n+127 as the electrical block. Because the engine block
            ' writes every register in that span, the sum depends only on CnfgEngPrm.
            CkSumByte = 0

            For i = 2 To 127

                CkSumByte += (MBWrRegBuf(n + i) And &HFF) + (MBWrRegBuf(n + i) >> 8)

            Next i

            ChckSumBuf(3) = CkSumByte

            RetVal = 1

            InitGetCnfgEngPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgEngPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitSetCnfgExtrPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Set Extra Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitSetCnfgExtrPrm() As Byte

        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try
            RetVal = False

            n = 384 'Extra configuration params start at register 384

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(n + 0) 'Sync marker 
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(n + 1) 'Block cksum

            'Check for sync marker
            If (CnfgExtrPrm.BlockInitMark <> 43690) Then
                InitSetCnfgExtrPrm = RetVal
                Exit Function
            End If

            For i = 0 To 7 '8 double-word params
                ' Each parameter joins two registers, high word first: registers holding 1 and 2
                ' give 1 × 65536 + 2 = 65538. Eight pairs cover n+2 to n+17.
                CnfgExtrPrm.DRegParam(i) = (MBRdRegBuf(n + 2 + i * 2) * 65536UI) + MBRdRegBuf(n + 3 + i * 2)
            Next i

            For i = 0 To 59 '60 words of int params
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(n + 18 + i)
            Next i

            ' Same 21-byte packing as the electrical text fields, with address 2a/2b in n+78 to
            ' n+98 and 3a/3b in n+99 to n+119.
            For i = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * i) = MBRdRegBuf(n + 78 + i) And &HFF

                CnfgExtrPrm.EMailAddress2a(2 * i + 1) = ((MBRdRegBuf(n + 78 + i) >> 8) And &HFF)

                CnfgExtrPrm.EMailAddress2b(2 * i + 1) = MBRdRegBuf(n + 89 + i) And &HFF

                CnfgExtrPrm.EMailAddress2b(2 * i + 2) = ((MBRdRegBuf(n + 89 + i) >> 8) And &HFF)

                CnfgExtrPrm.EMailAddress3a(2 * i) = MBRdRegBuf(n + 99 + i) And &HFF

                CnfgExtrPrm.EMailAddress3a(2 * i + 1) = ((MBRdRegBuf(n + 99 + i) >> 8) And &HFF)

                CnfgExtrPrm.EMailAddress3b(2 * i + 1) = MBRdRegBuf(n + 110 + i) And &HFF

                CnfgExtrPrm.EMailAddress3b(2 * i + 2) = ((MBRdRegBuf(n + 110 + i) >> 8) And &HFF)
            Next

            ' n+88 and n+109 are split between the a and b fields, as in the electrical block.
            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(n + 88) And &HFF
            CnfgExtrPrm.EMailAddress2b(0) = ((MBRdRegBuf(n + 88) >> 8) And &HFF)
            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(n + 109) And &HFF
            CnfgExtrPrm.EMailAddress3b(0) = ((MBRdRegBuf(n + 109) >> 8) And &HFF)

            ' SSID and password are unpacked from n+2 to n+9 and n+10 to n+17, the same registers
            ' just read into DRegParam. Those words are therefore decoded both ways, and eight
            ' registers give 16 bytes for each field.
            For i = 0 To 7
                CnfgExtrPrm.WifiSSID(2 * i) = MBRdRegBuf(n + 2 + i) And &HFF

                CnfgExtrPrm.WifiSSID(2 * i + 1) = ((MBRdRegBuf(n + 2 + i) >> 8) And &HFF)

                CnfgExtrPrm.WifiPassword(2 * i) = MBRdRegBuf(n + 8 + 2 + i) And &HFF

                CnfgExtrPrm.WifiPassword(2 * i + 1) = ((MBRdRegBuf(n + 8 + 2 + i) >> 8) And &HFF)
            Next i

            ' --- GC system params flags --- (120 - 127) ---
            For i = 0 To 7 '8 words of flag params
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(n + 120 + i)
            Next i

            RetVal = 1

            InitSetCnfgExtrPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgExtrPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitGetCnfgExtrPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Get Extra Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitGetCnfgExtrPrm() As Byte

        Dim CkSumByte As UInt16
        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try

            RetVal = False

            n = 384 'Extra configuration params start at register 384

            MBWrRegBuf(n + 0) = CnfgExtrPrm.BlockInitMark 'Sync marker
            MBWrRegBuf(n + 1) = 0 'Block cksum - Set 0 - for cksum calculation below

            'Check for sync marker
            If (CnfgExtrPrm.BlockInitMark <> 43690) Then
                InitGetCnfgExtrPrm = RetVal
                Exit Function
            End If

            For i = 0 To 7 '8 double-word params
                ' Splits each 32-bit value back into two registers: the upper 16 bits go to n+2+2i
                ' and the lower 16 to n+3+2i, so 65538 becomes 1 and 2.
                MBWrRegBuf(n + 2 + i * 2) = (CnfgExtrPrm.DRegParam(i) >> 16) And &HFFFF
                MBWrRegBuf(n + 3 + i * 2) = CnfgExtrPrm.DRegParam(i) And &HFFFF
            Next i

            For i = 0 To 59 '60 words of int params
                MBWrRegBuf(n + 18 + i) = CnfgExtrPrm.SRegParam(i)
            Next i

            For i = 0 To 9
                ' Packing mirrors InitSetCnfgExtrPrm, using the same CUShort widening as the
                ' electrical block.
                MBWrRegBuf(n + 78 + i) = CnfgExtrPrm.EMailAddress2a(2 * i) And &HFF

                MBWrRegBuf(n + 78 + i) += ((CUShort(CnfgExtrPrm.EMailAddress2a(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(n + 89 + i) = CnfgExtrPrm.EMailAddress2b(2 * i + 1) And &HFF

                MBWrRegBuf(n + 89 + i) += ((CUShort(CnfgExtrPrm.EMailAddress2b(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(n + 99 + i) = CnfgExtrPrm.EMailAddress3a(2 * i) And &HFF

                MBWrRegBuf(n + 99 + i) += ((CUShort(CnfgExtrPrm.EMailAddress3a(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(n + 110 + i) = CnfgExtrPrm.EMailAddress3b(2 * i + 1) And &HFF

                MBWrRegBuf(n + 110 + i) += ((CUShort(CnfgExtrPrm.EMailAddress3b(2 * i + 2)) << 8) And &HFF00)
            Next

            MBWrRegBuf(n + 88) = CnfgExtrPrm.EMailAddress2a(20) And &HFF

            MBWrRegBuf(n + 88) += ((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00)

            MBWrRegBuf(n + 109) = CnfgExtrPrm.EMailAddress3a(20) And &HFF

            MBWrRegBuf(n + 109) += ((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00)

            ' --- GC system params flags --- (120 - 127) ---
            For i = 0 To 7 '8 words of flag params
                MBWrRegBuf(n + 120 + i) = CnfgExtrPrm.BitParam(i)
            Next i

            ' This loop runs after the double-word loop and rewrites n+2 to n+17. Those registers,
            ' and the checksum computed below, therefore hold the packed SSID and password bytes.
            For i = 0 To 7
                MBWrRegBuf(n + 2 + i) = CnfgExtrPrm.WifiSSID(2 * i) And &HFF

                MBWrRegBuf(n + 2 + i) += ((CUShort(CnfgExtrPrm.WifiSSID(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(n + 8 + 2 + i) = CnfgExtrPrm.WifiPassword(2 * i) And &HFF

                MBWrRegBuf(n + 8 + 2 + i) += ((CUShort(CnfgExtrPrm.WifiPassword(2 * i + 1)) << 8) And &HFF00)
            Next i

            ' Byte sum over n+2 to n+127, taken after the SSID and password overwrite; the result
            ' is stored at index 4.
            CkSumByte = 0

            For i = 2 To 127

                CkSumByte += (MBWrRegBuf(n + i) And &HFF) + (MBWrRegBuf(n + i) >> 8)

            Next i

            ChckSumBuf(4) = CkSumByte

            RetVal = 1

            InitGetCnfgExtrPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgExtrPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitSetCnfgIOPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Set Digital IO Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitSetCnfgIOPrm() As Byte

        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try
            RetVal = False

            ' The IO block has its own layout: 44 input words at n+2 to n+45, 40 output words at
            ' n+46 to n+85, and 8 LED words at n+86 to n+93.
            n = 512 'Digital IO configuration params start at register 512

            CnfgIOPrm.BlockInitMark = MBRdRegBuf(n + 0) 'Sync marker 
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(n + 1) 'Block cksum

            'Check for sync marker
            If (CnfgIOPrm.BlockInitMark <> 43690) Then
                InitSetCnfgIOPrm = RetVal
                Exit Function
            End If

            For i = 0 To 43 '44 words of digital input params
                CnfgIOPrm.DigINParam(i) = MBRdRegBuf(n + 2 + i)
            Next i

            For i = 0 To 39 '40 words of digital output params
                CnfgIOPrm.DigOUTParam(i) = MBRdRegBuf(n + 2 + 44 + i)
            Next i

            For i = 0 To 7 '8 words of LED params
                CnfgIOPrm.LEDParam(i) = MBRdRegBuf(n + 2 + 44 + 40 + i)
            Next i

            ' Address 1a takes bytes 0 to 19 from n+94 to n+103, and address 1b takes bytes 1 to
            ' 20 from n+105 to n+114.
            For i = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * i) = MBRdRegBuf(n + 94 + i) And &HFF

                CnfgIOPrm.EMailAddress1a(2 * i + 1) = ((MBRdRegBuf(n + 94 + i) >> 8) And &HFF)

                CnfgIOPrm.EMailAddress1b(2 * i + 1) = MBRdRegBuf(n + 105 + i) And &HFF

                CnfgIOPrm.EMailAddress1b(2 * i + 2) = ((MBRdRegBuf(n + 105 + i) >> 8) And &HFF)
            Next

            ' n+104 is shared: its low half is byte 20 of address 1a and its high half is byte 0
            ' of address 1b.
            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(n + 104) And &HFF
            CnfgIOPrm.EMailAddress1b(0) = ((MBRdRegBuf(n + 104) >> 8) And &HFF)

            ' The APN extension takes 16 bytes from n+115 to n+122. This block has no flag words,
            ' and n+123 to n+127 are not read.
            For i = 0 To 7
                CnfgIOPrm.APNNameExtn(2 * i) = MBRdRegBuf(n + 115 + i) And &HFF

                CnfgIOPrm.APNNameExtn(2 * i + 1) = ((MBRdRegBuf(n + 115 + i) >> 8) And &HFF)
            Next i

            RetVal = 1

            InitSetCnfgIOPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgIOPrm = False

        End Try

    End Function

    '-------------------------------------------------------------------------------
    '
    ' Function: InitGetCnfgIOPrm
    '
    ' Input: None
    '
    ' Output: True or False
    '
    ' Locals: i - Loop counter
    '
    ' Description: Get Digital IO Parmas
    '
    '-------------------------------------------------------------------------------
    Private Function InitGetCnfgIOPrm() As Byte

        Dim CkSumByte As UInt16
        Dim i As Integer
        Dim n As Integer
        Dim RetVal As Byte

        Try

            RetVal = False

            n = 512 'Digital IO configuration params start at register 512

            MBWrRegBuf(n + 0) = CnfgIOPrm.BlockInitMark 'Sync marker
            MBWrRegBuf(n + 1) = 0 'Block cksum - Set 0 - for cksum calculation below

            'Check for sync marker
            If (CnfgIOPrm.BlockInitMark <> 43690) Then
                InitGetCnfgIOPrm = RetVal
                Exit Function
            End If

            For i = 0 To 43
                MBWrRegBuf(n + 2 + i) = CnfgIOPrm.DigINParam(i)
            Next i

            ' n+46 here equals the n+2+44 used by the reader, and n+46+40 equals n+2+44+40, so
            ' both directions address the same registers.
            For i = 0 To 39
                MBWrRegBuf(n + 46 + i) = CnfgIOPrm.DigOUTParam(i)
            Next i

            For i = 0 To 7
                MBWrRegBuf(n + 46 + 40 + i) = CnfgIOPrm.LEDParam(i)
            Next i

            For i = 0 To 9
                MBWrRegBuf(n + 94 + i) = CnfgIOPrm.EMailAddress1a(2 * i) And &HFF

                MBWrRegBuf(n + 94 + i) += ((CUShort(CnfgIOPrm.EMailAddress1a(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(n + 105 + i) = CnfgIOPrm.EMailAddress1b(2 * i + 1) And &HFF

                MBWrRegBuf(n + 105 + i) += ((CUShort(CnfgIOPrm.EMailAddress1b(2 * i + 2)) << 8) And &HFF00)
            Next

            MBWrRegBuf(n + 104) = CnfgIOPrm.EMailAddress1a(20) And &HFF

            MBWrRegBuf(n + 104) += ((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00)

            ' Packs the 16 APN bytes into n+115 to n+122, low byte first.
            For i = 0 To 7
                MBWrRegBuf(n + 115 + i) = CnfgIOPrm.APNNameExtn(2 * i) And &HFF

                MBWrRegBuf(n + 115 + i) += ((CUShort(CnfgIOPrm.APNNameExtn(2 * i + 1)) << 8) And &HFF00)
            Next i

            ' Registers n+123 to n+127 are summed but not written by this function, so whatever
            ' MBWrRegBuf already holds there counts toward the total stored at index 5.
            CkSumByte = 0

            For i = 2 To 127

                CkSumByte += (MBWrRegBuf(n + i) And &HFF) + (MBWrRegBuf(n + i) >> 8)

            Next i

            ChckSumBuf(5) = CkSumByte

            RetVal = 1

            InitGetCnfgIOPrm = RetVal

        Catch ex As Exception

            If (False) Then MsgBox("InitGetCnfgIOPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgIOPrm = False

        End Try

    End Function

	'-------------------------------------------------------------------------------
End Class
End Namespace
