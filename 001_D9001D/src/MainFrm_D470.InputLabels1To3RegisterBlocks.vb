' Converts three input-label configuration blocks between configuration fields and the shared
' register buffers in MBVariable. Encoding functions write a structure into MBWrRegBuf, and
' decoding functions fill a structure from MBRdRegBuf. Each block spans 128 registers from a fixed
' start (1408, 1536 or 1664): register 0 carries the block marker, register 1 a spare word, and
' registers 2 to 127 hold twelve 21-element label arrays, one byte per register half, two arrays
' per 21 registers. Every function returns 1 on success and 0 when the marker is not &HAAAA or an
' exception is raised. Encoding also records a byte sum of registers 2 to 127 in ChckSumBuf, while
' a decode only sees what MBRdRegBuf holds at the moment of the call.
Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D.ConfigStrctr

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits Form

    ''' <summary>
    ''' Block 2 labels (DigIN13Str to DigIN24Str). InitSetCnfgInStr2Prm fills them from registers
    ''' 1536 onward, and InitGetCnfgInStr2Prm writes them back with the same layout, so when the
    ''' marker is present a decode followed by an encode reproduces registers 2 to 127 of the block.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Block 3 labels (DigIN25Str to DigIN36Str), filled from registers 1664 onward by
    ''' InitSetCnfgInStr3Prm.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr



    ''' <summary>
    ''' Encodes CnfgInStr1Prm into MBWrRegBuf starting at 1408 and stores the byte sum of the label
    ''' registers in ChckSumBuf(12). The marker and a zero spare word are written before the marker
    ''' check. If the check then ends the function with 0, register 0 still shows the current
    ''' marker, while registers 2 to 127 and ChckSumBuf(12) keep their earlier contents.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte

        Try
            InitGetCnfgInStr1Prm = 0

            Dim RegsStrtInx As Integer
            ' Block starts are 128 registers apart (1408, 1536, 1664), matching the 2 header
            ' registers plus 126 label registers that each block uses.
            RegsStrtInx = 1408 '352*4


            'Secondary status word.
            MBVariable.MBWrRegBuf(RegsStrtInx + 0) = CnfgInStr1Prm.BlockInitMark
            'Spare register or may be used for register block checksum in the future.
            MBVariable.MBWrRegBuf(RegsStrtInx + 1) = 0

            ' Only a block carrying &HAAAA is encoded; any other marker value returns 0 here.
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                InitGetCnfgInStr1Prm = 0
                Exit Function
            End If


            ' Each pair of arrays fills 21 registers. The first array's elements 0 to 19 go to 10
            ' registers, its element 20 and the second array's element 0 share the next register,
            ' and the second array's elements 1 to 20 fill the following 10. For ndx = 3,
            ' DigIN01Str(6) and (7) become the low and high bytes of register 1408+5, and
            ' DigIN02Str(7) and (8) those of 1408+16. The six pairs start at offsets 2, 23, 44,
            ' 65, 86 and 107.
            For ndx As Integer = 0 To 9

                MBVariable.MBWrRegBuf(RegsStrtInx + 2 + ndx) = CnfgInStr1Prm.DigIN01Str(2 * ndx + 0) And &HFF
                ' The low byte is assigned first and the high byte then added; because the two
                ' masks never overlap, the addition acts as a bitwise OR. The UShort conversion
                ' gives the shift a 16-bit operand, so the byte lands in bits 8 to 15.
                MBVariable.MBWrRegBuf(RegsStrtInx + 2 + ndx) += (CUShort(CnfgInStr1Prm.DigIN01Str(2 * ndx + 1)) << 8) And &HFF00
                ' The second array of each pair is indexed from 2*ndx+1 because its element 0 is
                ' packed into the shared register written after the loop; ndx = 9 reaches element
                ' 20.
                MBVariable.MBWrRegBuf(RegsStrtInx + 13 + ndx) = CnfgInStr1Prm.DigIN02Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 13 + ndx) += (CUShort(CnfgInStr1Prm.DigIN02Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 23 + ndx) = CnfgInStr1Prm.DigIN03Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 23 + ndx) += (CUShort(CnfgInStr1Prm.DigIN03Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 34 + ndx) = CnfgInStr1Prm.DigIN04Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 34 + ndx) += (CUShort(CnfgInStr1Prm.DigIN04Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 44 + ndx) = CnfgInStr1Prm.DigIN05Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 44 + ndx) += (CUShort(CnfgInStr1Prm.DigIN05Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 55 + ndx) = CnfgInStr1Prm.DigIN06Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 55 + ndx) += (CUShort(CnfgInStr1Prm.DigIN06Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 65 + ndx) = CnfgInStr1Prm.DigIN07Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 65 + ndx) += (CUShort(CnfgInStr1Prm.DigIN07Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 76 + ndx) = CnfgInStr1Prm.DigIN08Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 76 + ndx) += (CUShort(CnfgInStr1Prm.DigIN08Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 86 + ndx) = CnfgInStr1Prm.DigIN09Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 86 + ndx) += (CUShort(CnfgInStr1Prm.DigIN09Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 97 + ndx) = CnfgInStr1Prm.DigIN10Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 97 + ndx) += (CUShort(CnfgInStr1Prm.DigIN10Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 107 + ndx) = CnfgInStr1Prm.DigIN11Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 107 + ndx) += (CUShort(CnfgInStr1Prm.DigIN11Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 118 + ndx) = CnfgInStr1Prm.DigIN12Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 118 + ndx) += (CUShort(CnfgInStr1Prm.DigIN12Str(2 * ndx + 2)) << 8) And &HFF00


            Next

            ' These six shared registers (offsets 12, 33, 54, 75, 96 and 117) close each pair: the
            ' low byte is element 20 of the first array and the high byte is element 0 of the
            ' second. They are written outside the loop because the loop's index pattern skips
            ' them.
            MBVariable.MBWrRegBuf(RegsStrtInx + 12) = CnfgInStr1Prm.DigIN01Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 12) += (CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(RegsStrtInx + 33) = CnfgInStr1Prm.DigIN03Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 33) += (CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(RegsStrtInx + 54) = CnfgInStr1Prm.DigIN05Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 54) += (CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(RegsStrtInx + 75) = CnfgInStr1Prm.DigIN07Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 75) += (CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(RegsStrtInx + 96) = CnfgInStr1Prm.DigIN09Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 96) += (CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(RegsStrtInx + 117) = CnfgInStr1Prm.DigIN11Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 117) += (CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00

            ' Byte sum over the 126 label registers, adding low and high bytes. Each register
            ' written above is at most &HFFFF, so the total is at most 252 × 255 = 64260 and
            ' cannot overflow UInt16. Registers 0 and 1 are excluded, so the marker never affects
            ' the sum. Example: a register holding &H4241 adds &H41 + &H42 = 131.
            Dim osm As UInt16 = 0
            For ndx As Integer = 2 To 127
                osm += (MBVariable.MBWrRegBuf(RegsStrtInx + ndx) And &HFF)
                osm += (MBVariable.MBWrRegBuf(RegsStrtInx + ndx) >> 8)
            Next
            ' Slot 12 holds block 1's sum and slot 13 holds block 2's. The slot is updated only
            ' when encoding gets this far, so a rejected or failed call leaves the previous sum.
            ChckSumBuf(12) = osm


            InitGetCnfgInStr1Prm = 1

        Catch ex As Exception
            ' The condition is the constant False, so the message box never appears and every
            ' exception simply returns 0. Registers already written stay in place; for example, an
            ' array with fewer than 21 elements fails at index 20 after the loop has run.
            If (False) Then MsgBox("InitGetCnfgInStr1Prm() : ---> " + ex.Message(), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try


    End Function


    ''' <summary>
    ''' Decodes registers 1536 to 1663 of MBRdRegBuf into CnfgInStr2Prm, reversing the layout used
    ''' by InitGetCnfgInStr2Prm. It returns 1 when done and 0 on a missing marker or an exception.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte

        Try
            InitSetCnfgInStr2Prm = 0

            Dim RegsStrtInx As Integer
            RegsStrtInx = 1536 '384*4


            ' The marker and spare word are copied before the check, so even a rejected block
            ' updates these two fields while the label arrays keep their old values.
            CnfgInStr2Prm.BlockInitMark = MBVariable.MBRdRegBuf(RegsStrtInx + 0)
            'not used.
            CnfgInStr2Prm.BlockChckSum = MBVariable.MBRdRegBuf(RegsStrtInx + 1)

            ' On a marker other than &HAAAA, none of DigIN13Str to DigIN24Str is touched.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                InitSetCnfgInStr2Prm = 0
                Exit Function
            End If


            ' Same pairing as the encoder: the first array of each pair takes elements 0 to 19
            ' from 10 registers, and the second takes elements 1 to 20 from the 10 registers after
            ' the shared one. For ndx = 0, DigIN13Str(0) and (1) come from register 1538, and
            ' DigIN14Str(1) and (2) from 1549.
            For ndx As Integer = 0 To 9

                CnfgInStr2Prm.DigIN13Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 2 + ndx) And &HFF
                ' Shifting right by 8 and then masking with &HFF isolates the high byte; for
                ' example, &H4241 gives &H42 here and &H41 on the line above.
                CnfgInStr2Prm.DigIN13Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 2 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN14Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 13 + ndx) And &HFF
                CnfgInStr2Prm.DigIN14Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 13 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN15Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 23 + ndx) And &HFF
                CnfgInStr2Prm.DigIN15Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 23 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN16Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 34 + ndx) And &HFF
                CnfgInStr2Prm.DigIN16Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 34 + ndx) >> 8) And &HFF


                CnfgInStr2Prm.DigIN17Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 44 + ndx) And &HFF
                CnfgInStr2Prm.DigIN17Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 44 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN18Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 55 + ndx) And &HFF
                CnfgInStr2Prm.DigIN18Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 55 + ndx) >> 8) And &HFF


                CnfgInStr2Prm.DigIN19Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 65 + ndx) And &HFF
                CnfgInStr2Prm.DigIN19Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 65 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN20Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 76 + ndx) And &HFF
                CnfgInStr2Prm.DigIN20Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 76 + ndx) >> 8) And &HFF


                CnfgInStr2Prm.DigIN21Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 86 + ndx) And &HFF
                CnfgInStr2Prm.DigIN21Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 86 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN22Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 97 + ndx) And &HFF
                CnfgInStr2Prm.DigIN22Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 97 + ndx) >> 8) And &HFF


                CnfgInStr2Prm.DigIN23Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 107 + ndx) And &HFF
                CnfgInStr2Prm.DigIN23Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 107 + ndx) >> 8) And &HFF

                CnfgInStr2Prm.DigIN24Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 118 + ndx) And &HFF
                CnfgInStr2Prm.DigIN24Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 118 + ndx) >> 8) And &HFF

            Next

            ' Splits each shared register: the low byte goes to element 20 of the first array and
            ' the high byte to element 0 of the second, completing all 21 elements of every array.
            CnfgInStr2Prm.DigIN13Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 12) And &HFF
            CnfgInStr2Prm.DigIN14Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 12) >> 8) And &HFF
            CnfgInStr2Prm.DigIN15Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 33) And &HFF
            CnfgInStr2Prm.DigIN16Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 33) >> 8) And &HFF

            CnfgInStr2Prm.DigIN17Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 54) And &HFF
            CnfgInStr2Prm.DigIN18Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 54) >> 8) And &HFF
            CnfgInStr2Prm.DigIN19Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 75) And &HFF
            CnfgInStr2Prm.DigIN20Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 75) >> 8) And &HFF

            CnfgInStr2Prm.DigIN21Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 96) And &HFF
            CnfgInStr2Prm.DigIN22Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 96) >> 8) And &HFF
            CnfgInStr2Prm.DigIN23Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 117) And &HFF
            CnfgInStr2Prm.DigIN24Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 117) >> 8) And &HFF


            ' Reached only after every array element has been assigned.
            InitSetCnfgInStr2Prm = 1

        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgInStr2Prm() : ---> " + ex.Message(), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try


    End Function


    ''' <summary>
    ''' Applies the block 1 encoding to CnfgInStr2Prm at 1536, with the byte sum going to
    ''' ChckSumBuf(13). Its register layout is exactly the one InitSetCnfgInStr2Prm reads, so the
    ''' two functions undo each other over registers 2 to 127.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte

        Try
            InitGetCnfgInStr2Prm = 0

            Dim RegsStrtInx As Integer
            ' 1536 = 1408 + 128, the register just after block 1.
            RegsStrtInx = 1536 '384*4


            'Secondary status word.
            MBVariable.MBWrRegBuf(RegsStrtInx + 0) = CnfgInStr2Prm.BlockInitMark
            'Spare register or may be used for register block checksum in the future.
            MBVariable.MBWrRegBuf(RegsStrtInx + 1) = 0

            ' As in block 1, registers 0 and 1 are already written when a missing marker ends the
            ' function.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                InitGetCnfgInStr2Prm = 0
                Exit Function
            End If


            ' For ndx = 9, DigIN13Str(18) and (19) fill register 1547, and DigIN14Str(19) and (20)
            ' fill 1558. Offsets 12 and 33 sit between these runs and are filled after the loop.
            For ndx As Integer = 0 To 9

                MBVariable.MBWrRegBuf(RegsStrtInx + 2 + ndx) = CnfgInStr2Prm.DigIN13Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 2 + ndx) += (CUShort(CnfgInStr2Prm.DigIN13Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 13 + ndx) = CnfgInStr2Prm.DigIN14Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 13 + ndx) += (CUShort(CnfgInStr2Prm.DigIN14Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 23 + ndx) = CnfgInStr2Prm.DigIN15Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 23 + ndx) += (CUShort(CnfgInStr2Prm.DigIN15Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 34 + ndx) = CnfgInStr2Prm.DigIN16Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 34 + ndx) += (CUShort(CnfgInStr2Prm.DigIN16Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 44 + ndx) = CnfgInStr2Prm.DigIN17Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 44 + ndx) += (CUShort(CnfgInStr2Prm.DigIN17Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 55 + ndx) = CnfgInStr2Prm.DigIN18Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 55 + ndx) += (CUShort(CnfgInStr2Prm.DigIN18Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 65 + ndx) = CnfgInStr2Prm.DigIN19Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 65 + ndx) += (CUShort(CnfgInStr2Prm.DigIN19Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 76 + ndx) = CnfgInStr2Prm.DigIN20Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 76 + ndx) += (CUShort(CnfgInStr2Prm.DigIN20Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 86 + ndx) = CnfgInStr2Prm.DigIN21Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 86 + ndx) += (CUShort(CnfgInStr2Prm.DigIN21Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 97 + ndx) = CnfgInStr2Prm.DigIN22Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 97 + ndx) += (CUShort(CnfgInStr2Prm.DigIN22Str(2 * ndx + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(RegsStrtInx + 107 + ndx) = CnfgInStr2Prm.DigIN23Str(2 * ndx + 0) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 107 + ndx) += (CUShort(CnfgInStr2Prm.DigIN23Str(2 * ndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(RegsStrtInx + 118 + ndx) = CnfgInStr2Prm.DigIN24Str(2 * ndx + 1) And &HFF
                MBVariable.MBWrRegBuf(RegsStrtInx + 118 + ndx) += (CUShort(CnfgInStr2Prm.DigIN24Str(2 * ndx + 2)) << 8) And &HFF00

            Next

            MBVariable.MBWrRegBuf(RegsStrtInx + 12) = CnfgInStr2Prm.DigIN13Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 12) += (CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(RegsStrtInx + 33) = CnfgInStr2Prm.DigIN15Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 33) += (CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(RegsStrtInx + 54) = CnfgInStr2Prm.DigIN17Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 54) += (CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(RegsStrtInx + 75) = CnfgInStr2Prm.DigIN19Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 75) += (CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(RegsStrtInx + 96) = CnfgInStr2Prm.DigIN21Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 96) += (CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(RegsStrtInx + 117) = CnfgInStr2Prm.DigIN23Str(20) And &HFF
            MBVariable.MBWrRegBuf(RegsStrtInx + 117) += (CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00

            ' Same bounded byte sum as block 1, taken over registers 1538 to 1663 after they have
            ' all been written above.
            Dim osm As UInt16 = 0
            For ndx As Integer = 2 To 127
                osm += (MBVariable.MBWrRegBuf(RegsStrtInx + ndx) And &HFF)
                osm += (MBVariable.MBWrRegBuf(RegsStrtInx + ndx) >> 8)
            Next
            ' A failed or rejected call leaves this slot holding its previous value.
            ChckSumBuf(13) = osm

            InitGetCnfgInStr2Prm = 1

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr2Prm() : ---> " + ex.Message(), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Any exception returns 0 silently, possibly after some registers of the block were
            ' already overwritten.
            Return 0
        End Try


    End Function


    ''' <summary>
    ''' Decodes registers 1664 to 1791 of MBRdRegBuf into CnfgInStr3Prm using the block 2 layout.
    ''' Like the other decoder, it computes no checksum and stores the raw register 1 value in
    ''' BlockChckSum.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte

        Try
            InitSetCnfgInStr3Prm = 0

            Dim RegsStrtInx As Integer
            ' 1664 = 1536 + 128, directly after block 2.
            RegsStrtInx = 1664 '416*4


            CnfgInStr3Prm.BlockInitMark = MBVariable.MBRdRegBuf(RegsStrtInx + 0)
            'not used.
            CnfgInStr3Prm.BlockChckSum = MBVariable.MBRdRegBuf(RegsStrtInx + 1)

            ' A marker other than &HAAAA returns 0 with BlockInitMark and BlockChckSum already
            ' overwritten, but DigIN25Str to DigIN36Str unchanged.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                InitSetCnfgInStr3Prm = 0
                Exit Function
            End If


            ' For ndx = 4, DigIN27Str(8) and (9) come from register 1664+27 = 1691, and
            ' DigIN28Str(9) and (10) come from 1664+38 = 1702.
            For ndx As Integer = 0 To 9

                CnfgInStr3Prm.DigIN25Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 2 + ndx) And &HFF
                CnfgInStr3Prm.DigIN25Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 2 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN26Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 13 + ndx) And &HFF
                CnfgInStr3Prm.DigIN26Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 13 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN27Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 23 + ndx) And &HFF
                CnfgInStr3Prm.DigIN27Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 23 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN28Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 34 + ndx) And &HFF
                CnfgInStr3Prm.DigIN28Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 34 + ndx) >> 8) And &HFF


                CnfgInStr3Prm.DigIN29Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 44 + ndx) And &HFF
                CnfgInStr3Prm.DigIN29Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 44 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN30Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 55 + ndx) And &HFF
                CnfgInStr3Prm.DigIN30Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 55 + ndx) >> 8) And &HFF


                CnfgInStr3Prm.DigIN31Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 65 + ndx) And &HFF
                CnfgInStr3Prm.DigIN31Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 65 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN32Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 76 + ndx) And &HFF
                CnfgInStr3Prm.DigIN32Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 76 + ndx) >> 8) And &HFF


                CnfgInStr3Prm.DigIN33Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 86 + ndx) And &HFF
                CnfgInStr3Prm.DigIN33Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 86 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN34Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 97 + ndx) And &HFF
                CnfgInStr3Prm.DigIN34Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 97 + ndx) >> 8) And &HFF


                CnfgInStr3Prm.DigIN35Str(2 * ndx + 0) = MBVariable.MBRdRegBuf(RegsStrtInx + 107 + ndx) And &HFF
                CnfgInStr3Prm.DigIN35Str(2 * ndx + 1) = (MBVariable.MBRdRegBuf(RegsStrtInx + 107 + ndx) >> 8) And &HFF

                CnfgInStr3Prm.DigIN36Str(2 * ndx + 1) = MBVariable.MBRdRegBuf(RegsStrtInx + 118 + ndx) And &HFF
                CnfgInStr3Prm.DigIN36Str(2 * ndx + 2) = (MBVariable.MBRdRegBuf(RegsStrtInx + 118 + ndx) >> 8) And &HFF

            Next

            ' Offsets 12, 33, 54, 75, 96 and 117 supply the last element of each odd-numbered
            ' array and the first element of each even-numbered one.
            CnfgInStr3Prm.DigIN25Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 12) And &HFF
            CnfgInStr3Prm.DigIN26Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 12) >> 8) And &HFF
            CnfgInStr3Prm.DigIN27Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 33) And &HFF
            CnfgInStr3Prm.DigIN28Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 33) >> 8) And &HFF

            CnfgInStr3Prm.DigIN29Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 54) And &HFF
            CnfgInStr3Prm.DigIN30Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 54) >> 8) And &HFF
            CnfgInStr3Prm.DigIN31Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 75) And &HFF
            CnfgInStr3Prm.DigIN32Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 75) >> 8) And &HFF

            CnfgInStr3Prm.DigIN33Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 96) And &HFF
            CnfgInStr3Prm.DigIN34Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 96) >> 8) And &HFF
            CnfgInStr3Prm.DigIN35Str(20) = MBVariable.MBRdRegBuf(RegsStrtInx + 117) And &HFF
            CnfgInStr3Prm.DigIN36Str(0) = (MBVariable.MBRdRegBuf(RegsStrtInx + 117) >> 8) And &HFF

            InitSetCnfgInStr3Prm = 1

        Catch ex As Exception
            ' Exceptions, such as an array shorter than 21 elements, return 0 without any message,
            ' possibly after some arrays were already updated.
            If (False) Then MsgBox("InitSetCnfgInStr3Prm() : ---> " + ex.Message(), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try


    End Function

End Class
End Namespace
