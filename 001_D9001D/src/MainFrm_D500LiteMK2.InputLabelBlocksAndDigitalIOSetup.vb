' Converts two 128-register configuration blocks of the Modbus register image to and from the
' byte-array fields of the CnfgInStr3Prm and CnfgInStr4Prm structures. Each 16-bit register holds
' two bytes, with the lower-indexed byte in the low half. InitSetCnfgInStr4Prm fills CnfgInStr4Prm
' from MBRdRegBuf starting at register 1792. InitGetCnfgInStr3Prm and InitGetCnfgInStr4Prm write
' their structures into MBWrRegBuf at 1664 and 1792, and store a byte-sum checksum in ChckSumBuf
' slots 14 and 15. A block carries data only when its first register holds &HAAAA; otherwise each
' routine stops after the two header registers. The remaining routines pass label setup to the
' SCADA-name initialisers and run the page configuration routines in a fixed sequence.
Imports System.IO.Ports
Imports Microsoft.Win32

Imports DK.AppEnums
Imports DK_MobileUnit_Ethernet.ModbusTCP.EthDrvEvents
Imports DK_MobileUnit_Ethernet.OrganizeDtTm
Imports DK_MultiControls


Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Block-4 configuration shared by InitSetCnfgInStr4Prm, which fills it from the read buffer,
    ''' and InitGetCnfgInStr4Prm, which packs it back into the write buffer. Every byte-array member
    ''' is indexed 0 to 20, so each needs at least 21 elements; a shorter array throws inside those
    ''' routines, and they then return 0.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    ''' <summary>
    ''' Packs CnfgInStr3Prm into write-buffer registers 1664 to 1791 and records its checksum.
    ''' Returns 1 on success. Returns 0 when the block mark is missing or any step throws.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte

        Dim rscd As Byte
        Dim ci As UInt16
        Dim MB_DatAddCnt As Integer
        Dim MB_RegCnt As Integer
        Dim glccla As Boolean = False

        Try

            rscd = 0

            ' Base register of block 3. With 128 registers (header +0 and +1, data +2 to +127),
            ' the block ends at 1791, just before block 4 starts at 1792.
            MB_DatAddCnt = 1664
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 0) = CnfgInStr3Prm.BlockInitMark
            ' Header register +1 is always written as 0 here; the computed checksum goes only to
            ' ChckSumBuf(14).
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 1) = 0

            ' An unmarked block still gets its two header registers written, but registers +2 to
            ' +127 and ChckSumBuf(14) keep whatever they held before.
            If (CnfgInStr3Prm.BlockInitMark <> &HAAAA) Then
                Return rscd
            End If

            ' Each pair of 21-byte strings fills exactly 21 registers. The first string's bytes 0
            ' to 19 go to +2 to +11, one register is shared, and the second string's bytes 1 to 20
            ' go to +13 to +22. Six pairs starting at +2, +23, +44, +65, +86 and +107 cover +2 to
            ' +127.
            For MB_RegCnt = 0 To 9

                ' Even byte goes to the low half and odd byte to the high half, so bytes &H12 and
                ' &H34 give register &H3412. The low part never exceeds &HFF and the high part is
                ' a multiple of 256, so the += acts as a bitwise Or.
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 2 + MB_RegCnt) = CnfgInStr3Prm.DigIN25Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 2 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN25Str(2 * MB_RegCnt + 1)) << 8) And &HFF00

                ' The second string of a pair starts at index 1, because its byte 0 is placed in
                ' the shared register (+12 for this pair) after the loop.
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 13 + MB_RegCnt) = CnfgInStr3Prm.DigIN26Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 13 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN26Str(2 * MB_RegCnt + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(MB_DatAddCnt + 23 + MB_RegCnt) = CnfgInStr3Prm.DigIN27Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 23 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN27Str(2 * MB_RegCnt + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(MB_DatAddCnt + 34 + MB_RegCnt) = CnfgInStr3Prm.DigIN28Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 34 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN28Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 44 + MB_RegCnt) = CnfgInStr3Prm.DigIN29Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 44 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN29Str(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 55 + MB_RegCnt) = CnfgInStr3Prm.DigIN30Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 55 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN30Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 65 + MB_RegCnt) = CnfgInStr3Prm.DigIN31Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 65 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN31Str(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 76 + MB_RegCnt) = CnfgInStr3Prm.DigIN32Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 76 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN32Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 86 + MB_RegCnt) = CnfgInStr3Prm.DigIN33Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 86 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN33Str(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 97 + MB_RegCnt) = CnfgInStr3Prm.DigIN34Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 97 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN34Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 107 + MB_RegCnt) = CnfgInStr3Prm.DigIN35Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 107 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN35Str(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 118 + MB_RegCnt) = CnfgInStr3Prm.DigIN36Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 118 + MB_RegCnt) += (CUShort(CnfgInStr3Prm.DigIN36Str(2 * MB_RegCnt + 2)) << 8) And &HFF00

            Next


            ' The shared registers +12, +33, +54, +75, +96 and +117 are never touched by the loop.
            ' Each holds byte 20 of the pair's first string in the low half and byte 0 of the
            ' second string in the high half.
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 12) = CnfgInStr3Prm.DigIN25Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 12) += (CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 33) = CnfgInStr3Prm.DigIN27Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 33) += (CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 54) = CnfgInStr3Prm.DigIN29Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 54) += (CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 75) = CnfgInStr3Prm.DigIN31Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 75) += (CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 96) = CnfgInStr3Prm.DigIN33Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 96) += (CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 117) = CnfgInStr3Prm.DigIN35Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 117) += (CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00

            ' The checksum adds the low and high bytes of the 126 data registers, which is 252
            ' bytes, and leaves out the header. The largest possible sum is 252 × 255 = 64260,
            ' which still fits in UInt16, so the additions cannot overflow. For example, register
            ' &H3412 adds &H12 + &H34 = &H46.
            ci = 0
            For MB_RegCnt = 2 To 127
                ci += MBVariable.MBWrRegBuf(MB_DatAddCnt + MB_RegCnt) And &HFF
                ci += MBVariable.MBWrRegBuf(MB_DatAddCnt + MB_RegCnt) >> 8
            Next

            ' Slot 14 holds the block-3 checksum; InitGetCnfgInStr4Prm uses slot 15 for block 4.
            ChckSumBuf(14) = ci

            rscd = 1

            Return rscd

        Catch ex As Exception
            ' glccla is set to False just before the test, so the message box is not shown and the
            ' exception only results in 0. An exception in the middle leaves the buffer partly
            ' written and ChckSumBuf(14) unchanged.
            glccla = False
            If (glccla = True) Then
                MsgBox("InitGetCnfgInStr3Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Unpacks read-buffer registers 1792 to 1919 into CnfgInStr4Prm, using the same register
    ''' layout that InitGetCnfgInStr4Prm writes. Returns 1 after a full unpack. Returns 0 for an
    ''' unmarked block or on an exception.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte

        Dim rscd As Byte
        Dim MB_DatAddCnt As Integer
        Dim MB_RegCnt As Integer
        Dim glccla As Boolean = False

        Try

            rscd = 0

            MB_DatAddCnt = 1792

            ' The mark and stored checksum are copied before the mark test, so the structure's
            ' header always reflects the buffer. The checksum is only copied here; it is not
            ' recomputed.
            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(MB_DatAddCnt + 0)
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(MB_DatAddCnt + 1)

            ' When the mark is absent, every byte array keeps its previous contents, and callers
            ' see 0.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then
                Return rscd
            End If

            For MB_RegCnt = 0 To 9

                ' Reverses the packing: the low half goes to the even index and the high half,
                ' shifted down, to the next index. For example, &H3412 yields &H12 and &H34. The
                ' masks limit each result to one byte.
                CnfgInStr4Prm.DigIN37Str(2 * MB_RegCnt + 0) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 2 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN37Str(2 * MB_RegCnt + 1) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 2 + MB_RegCnt) >> 8) And &HFF

                ' The second string of each pair fills indexes 1 to 20 from the loop; its index 0
                ' comes from the shared register after the loop.
                CnfgInStr4Prm.DigIN38Str(2 * MB_RegCnt + 1) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 13 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN38Str(2 * MB_RegCnt + 2) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 13 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DigIN39Str(2 * MB_RegCnt + 0) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 23 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN39Str(2 * MB_RegCnt + 1) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 23 + MB_RegCnt) >> 8) And &HFF


                CnfgInStr4Prm.DigIN40Str(2 * MB_RegCnt + 1) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 34 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN40Str(2 * MB_RegCnt + 2) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 34 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DigIN41Str(2 * MB_RegCnt + 0) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 44 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN41Str(2 * MB_RegCnt + 1) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 44 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DigIN42Str(2 * MB_RegCnt + 1) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 55 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN42Str(2 * MB_RegCnt + 2) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 55 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DigIN43Str(2 * MB_RegCnt + 0) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 65 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN43Str(2 * MB_RegCnt + 1) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 65 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DigIN44Str(2 * MB_RegCnt + 1) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 76 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DigIN44Str(2 * MB_RegCnt + 2) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 76 + MB_RegCnt) >> 8) And &HFF

                ' The four DNS arrays use the same paired layout as the digital-input strings and
                ' occupy the last two pairs, +86 to +106 and +107 to +127.
                CnfgInStr4Prm.DNSIpConfAddress(2 * MB_RegCnt + 0) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 86 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DNSIpConfAddress(2 * MB_RegCnt + 1) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 86 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DNSMmbrshpAddress(2 * MB_RegCnt + 1) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 97 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * MB_RegCnt + 2) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 97 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DNSDomainName(2 * MB_RegCnt + 0) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 107 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DNSDomainName(2 * MB_RegCnt + 1) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 107 + MB_RegCnt) >> 8) And &HFF

                CnfgInStr4Prm.DNSUsrNmPassWord(2 * MB_RegCnt + 1) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 118 + MB_RegCnt) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * MB_RegCnt + 2) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 118 + MB_RegCnt) >> 8) And &HFF

            Next

            ' Splits each shared register: the low half completes byte 20 of the first string and
            ' the high half supplies byte 0 of the second.
            CnfgInStr4Prm.DigIN37Str(20) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 12) And &HFF
            CnfgInStr4Prm.DigIN38Str(0) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 12) >> 8) And &HFF

            CnfgInStr4Prm.DigIN39Str(20) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 33) And &HFF
            CnfgInStr4Prm.DigIN40Str(0) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 33) >> 8) And &HFF

            CnfgInStr4Prm.DigIN41Str(20) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 54) And &HFF
            CnfgInStr4Prm.DigIN42Str(0) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 54) >> 8) And &HFF

            CnfgInStr4Prm.DigIN43Str(20) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 75) And &HFF
            CnfgInStr4Prm.DigIN44Str(0) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 75) >> 8) And &HFF

            CnfgInStr4Prm.DNSIpConfAddress(20) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 96) And &HFF
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 96) >> 8) And &HFF

            CnfgInStr4Prm.DNSDomainName(20) = MBVariable.MBRdRegBuf(MB_DatAddCnt + 117) And &HFF
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBVariable.MBRdRegBuf(MB_DatAddCnt + 117) >> 8) And &HFF

            rscd = 1

            Return rscd

        Catch ex As Exception
            glccla = False
            If (glccla = True) Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgInStr4Prm into write-buffer registers 1792 to 1919 and records its checksum in
    ''' ChckSumBuf(15). It mirrors InitSetCnfgInStr4Prm, so a structure loaded by that routine packs
    ''' back to the same values in registers +2 to +127.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte

        Dim rscd As Byte
        Dim ci As UInt16
        Dim MB_DatAddCnt As Integer
        Dim MB_RegCnt As Integer
        Dim glccla As Boolean = False

        Try

            rscd = 0

            MB_DatAddCnt = 1792
            ' The header is written even for an unmarked block. Register +1 is set to 0 rather
            ' than to the BlockChckSum value read by InitSetCnfgInStr4Prm.
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 0) = CnfgInStr4Prm.BlockInitMark
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 1) = 0

            ' Without &HAAAA, only the two header registers are refreshed and the function returns
            ' 0.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then
                Return rscd
            End If

            For MB_RegCnt = 0 To 9

                MBVariable.MBWrRegBuf(MB_DatAddCnt + 2 + MB_RegCnt) = CnfgInStr4Prm.DigIN37Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 2 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN37Str(2 * MB_RegCnt + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(MB_DatAddCnt + 13 + MB_RegCnt) = CnfgInStr4Prm.DigIN38Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 13 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN38Str(2 * MB_RegCnt + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(MB_DatAddCnt + 23 + MB_RegCnt) = CnfgInStr4Prm.DigIN39Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 23 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN39Str(2 * MB_RegCnt + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(MB_DatAddCnt + 34 + MB_RegCnt) = CnfgInStr4Prm.DigIN40Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 34 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN40Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 44 + MB_RegCnt) = CnfgInStr4Prm.DigIN41Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 44 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN41Str(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 55 + MB_RegCnt) = CnfgInStr4Prm.DigIN42Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 55 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN42Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 65 + MB_RegCnt) = CnfgInStr4Prm.DigIN43Str(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 65 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN43Str(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 76 + MB_RegCnt) = CnfgInStr4Prm.DigIN44Str(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 76 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DigIN44Str(2 * MB_RegCnt + 2)) << 8) And &HFF00


                ' The DNS arrays are packed with the same even/odd pairing as the digital-input
                ' strings; DNSMmbrshpAddress and DNSUsrNmPassWord start at index 1 because their
                ' byte 0 goes into a shared register.
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 86 + MB_RegCnt) = CnfgInStr4Prm.DNSIpConfAddress(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 86 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 97 + MB_RegCnt) = CnfgInStr4Prm.DNSMmbrshpAddress(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 97 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * MB_RegCnt + 2)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 107 + MB_RegCnt) = CnfgInStr4Prm.DNSDomainName(2 * MB_RegCnt + 0) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 107 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DNSDomainName(2 * MB_RegCnt + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(MB_DatAddCnt + 118 + MB_RegCnt) = CnfgInStr4Prm.DNSUsrNmPassWord(2 * MB_RegCnt + 1) And &HFF
                MBVariable.MBWrRegBuf(MB_DatAddCnt + 118 + MB_RegCnt) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * MB_RegCnt + 2)) << 8) And &HFF00

            Next

            ' Fills the six shared registers that the loop skips. Each pair's data is not complete
            ' until these lines run, which is why the checksum comes after them.
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(MB_DatAddCnt + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFF
            MBVariable.MBWrRegBuf(MB_DatAddCnt + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00

            ' Same byte sum as block 3, over the 252 data bytes in +2 to +127. Its maximum of
            ' 64260 fits in UInt16.
            ci = 0
            For MB_RegCnt = 2 To 127
                ci += MBVariable.MBWrRegBuf(MB_DatAddCnt + MB_RegCnt) And &HFF
                ci += MBVariable.MBWrRegBuf(MB_DatAddCnt + MB_RegCnt) >> 8
            Next

            ChckSumBuf(15) = ci

            rscd = 1

            Return rscd

        Catch ex As Exception
            ' The message box is disabled by the False assignment, so failures such as an array
            ' shorter than 21 elements return 0 silently, with ChckSumBuf(15) left unchanged.
            glccla = False
            If (glccla = True) Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the digital-input labels through InitDigitalInputScadaNames. Any exception it
    ''' raises is caught here and not shown, so callers cannot tell whether it succeeded.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)

        Dim glccla As Boolean = False

        Try

            InitDigitalInputScadaNames()

        Catch ex As Exception
            glccla = False
            If (glccla = True) Then
                MsgBox("SetDigINLbl : ---> excp: " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the digital-output labels through InitDigitalOutputScadaNames. Exceptions are
    ''' caught and suppressed the same way as in SetDigINLbl.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)

        Dim glccla As Boolean = False

        Try

            InitDigitalOutputScadaNames()

        Catch ex As Exception
            glccla = False
            If (glccla = True) Then
                MsgBox("SetDigOUTLbl() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub CrtDigINLbl()

        Dim glccla As Boolean = False

        Try

        Catch ex As Exception
            glccla = False
            If (glccla = True) Then
                MsgBox("CrtDigINLbl() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub CrtDigOUTLbl()

        Dim glccla As Boolean = False

        Try

        Catch ex As Exception
            glccla = False
            If (glccla = True) Then
                MsgBox("CrtDigOUTLbl() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs the seven page configuration routines in this fixed sequence: standard input, extended
    ''' input, standard output, extended output, then the Snd1, Snd2 and Snd3 pages. Any exception
    ''' from one of them propagates to the caller, because this routine has no handler of its own.
    ''' </summary>
    Private Sub InitCnfgDigIO()
        SetPageStdInConfig()
        SetPageExtInConfig()
        SetPageStdOutConfig()
        SetPageExtOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()
    End Sub


End Class
End Namespace
