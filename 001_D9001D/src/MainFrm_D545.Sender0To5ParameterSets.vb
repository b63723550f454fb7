Imports System.Math
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each record mirrors one 128-register block of the device. The InitSet functions fill it from
    ''' MBRdRegBuf, and the InitGet functions copy it to MBWrRegBuf.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr


    '***************************************************************************************************
    ' Name        : InitSetCnfgSnd01Prm
    ' Description : Reads all the Snd01 Parameters from the register read buffer
    '               into CnfgSnd01Prm.
    ' Parameters  : None
    ' Returns     : Process Status
    '***************************************************************************************************
    Private Function InitSetCnfgSnd01Prm() As Byte

        Dim Indx As Integer
        Dim RegAdd As Integer
        Dim ProcessStatus As Byte

        Try

            ProcessStatus = 0

            ' The block spans registers 640 to 767, 128 registers in all: the mark, the checksum,
            ' then two channels of 63 registers each at offsets 2 and 65. The next block starts at
            ' 768, so this layout cannot grow without moving it. These offsets must match
            ' InitGetCnfgSnd01Prm and its checksum loop.
            RegAdd = 640

            '   Block Init Mark
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(RegAdd)

            '   Block Init Checksum
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(RegAdd + 1)

            ' Only a block whose mark equals 43690 is read. On any other mark the function returns
            ' 0 with only the mark and checksum stored, and every other field of CnfgSnd01Prm
            ' keeps its previous value.
            If (CnfgSnd01Prm.BlockInitMark <> 43690) Then
                InitSetCnfgSnd01Prm = ProcessStatus
                Exit Function
            End If

            '   Snd0 Type Parameter
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf((RegAdd) + 2)

            '   Snd0 Low Alarm Limit
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf((RegAdd) + 3) Xor &H8000) - &H8000)

            '   Snd0 Low Warning Limit
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf((RegAdd) + 4) Xor &H8000) - &H8000)

            '   Snd0 High Alarm Limit
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf((RegAdd) + 5) Xor &H8000) - &H8000)

            '   Snd0 High Warning Limit
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf((RegAdd) + 6) Xor &H8000) - &H8000)

            '   Snd0 Table
            For Indx = 0 To 31

                ' The 32 table points are copied one register each, unchanged, from offsets 7 to
                ' 38.
                CnfgSnd01Prm.Snd0Table(Indx) = CShort((MBRdRegBuf((RegAdd) + 7 + Indx) Xor &H8000) - &H8000)

            Next

            '   Snd0 Name String
            For Indx = 0 To 7

                ' Each register carries two characters, low byte first: the even slot gets the low
                ' byte and the odd slot the high byte. InitGetCnfgSnd01Prm packs them back in the
                ' same order, so the two must change together.
                CnfgSnd01Prm.Snd0NameStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 39 + Indx) And 255)
                ' The And 255 after the shift keeps the result in 0 to 255 whatever the width of
                ' the register type.
                CnfgSnd01Prm.Snd0NameStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 39 + Indx) >> 8) And 255)

            Next

            '   Snd0 Low Alarm String
            For Indx = 0 To 8

                ' Alarm texts take 9 registers, or 18 bytes, while the name takes 8 registers, or
                ' 16 bytes. The target arrays must have at least that many elements, or the copy
                ' stops with an exception and the function returns 0.
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 47 + Indx) And 255)
                CnfgSnd01Prm.Snd0LowAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 47 + Indx) >> 8) And 255)

            Next

            '   Snd0 High Alarm String
            For Indx = 0 To 8

                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 56 + Indx) And 255)
                CnfgSnd01Prm.Snd0HighAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 56 + Indx) >> 8) And 255)

            Next

            '   Snd1 Type Parameter
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf((RegAdd) + 65)

            '   Snd1 Low Alarm Limit
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf((RegAdd) + 66) Xor &H8000) - &H8000)

            '   Snd1 Low Warning Limit
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf((RegAdd) + 67) Xor &H8000) - &H8000)

            '   Snd1 High Alarm Limit
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf((RegAdd) + 68) Xor &H8000) - &H8000)

            '   Snd1 High Warning Limit
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf((RegAdd) + 69) Xor &H8000) - &H8000)

            '   Snd1 Table
            For Indx = 0 To 31

                ' The second channel repeats the first channel's order with every offset raised by
                ' 63, ending exactly at offset 127.
                CnfgSnd01Prm.Snd1Table(Indx) = CShort((MBRdRegBuf((RegAdd) + 70 + Indx) Xor &H8000) - &H8000)

            Next

            '   Snd1 Name String
            For Indx = 0 To 7

                CnfgSnd01Prm.Snd1NameStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 102 + Indx) And 255)
                CnfgSnd01Prm.Snd1NameStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 102 + Indx) >> 8) And 255)

            Next

            '   Snd1 Low Alarm String
            For Indx = 0 To 8

                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 110 + Indx) And 255)
                CnfgSnd01Prm.Snd1LowAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 110 + Indx) >> 8) And 255)

            Next

            '   Snd1 High Alarm String
            For Indx = 0 To 8

                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 119 + Indx) And 255)
                CnfgSnd01Prm.Snd1HighAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 119 + Indx) >> 8) And 255)

            Next

            ' Status 1 is reached only after both channels have been copied in full.
            ProcessStatus = 1

            InitSetCnfgSnd01Prm = ProcessStatus

        Catch Exp As Exception

            If False Then
                MsgBox("InitSetCnfgSnd01Prm() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception yields 0, the same value as a missing mark, so the caller cannot tell
            ' the two apart. Fields copied before the failure keep their new values.
            InitSetCnfgSnd01Prm = 0

        End Try

    End Function


    '***************************************************************************************************
    ' Name        : InitGetCnfgSnd01Prm
    ' Description : Stores all the Snd01 Parameters into the register write buffer
    '               and computes the block checksum.
    ' Parameters  : None
    ' Returns     : Process Status
    '***************************************************************************************************
    Private Function InitGetCnfgSnd01Prm() As Byte

        Dim Indx As Integer
        Dim RegAdd As Integer
        Dim ProcessStatus As Byte
        Dim ChckSum As UInt16

        Try

            ProcessStatus = 0

            RegAdd = 640

            '   Block Init Mark
            MBWrRegBuf(RegAdd) = CnfgSnd01Prm.BlockInitMark

            '   Block Init Checksum
            MBWrRegBuf(RegAdd + 1) = 0

            ' The mark and a zero checksum are already in the write buffer when this test fails.
            ' The rest of the block and ChckSumBuf(6) are left untouched, and the function returns
            ' 0.
            If (CnfgSnd01Prm.BlockInitMark <> 43690) Then
                InitGetCnfgSnd01Prm = ProcessStatus
                Exit Function
            End If

            '   Snd0 Type Parameter
            MBWrRegBuf((RegAdd) + 2) = CnfgSnd01Prm.Snd0TypParam

            '   Snd0 Low Alarm Limit
            MBWrRegBuf((RegAdd) + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)

            '   Snd0 Low Warning Limit
            MBWrRegBuf((RegAdd) + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)

            '   Snd0 High Alarm Limit
            MBWrRegBuf((RegAdd) + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)

            '   Snd0 High Warning Limit
            MBWrRegBuf((RegAdd) + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)

            '   Snd0 Table
            For Indx = 0 To 31

                MBWrRegBuf((RegAdd) + 7 + Indx) = CUShort(CnfgSnd01Prm.Snd0Table(Indx) And &HFFFF)

            Next

            '   Snd0 Name String
            For Indx = 0 To 7

                ' Odd string bytes go to the high half and even ones to the low half, the mirror
                ' of the read side. The shift binds tighter than And, so the mask 65280 keeps only
                ' bits 8 to 15 and leaves the low byte zero. For example, bytes 65 and 66 in slots
                ' 0 and 1 give 66 * 256 = 16896 here and 16961 after the next line.
                MBWrRegBuf((RegAdd) + 39 + Indx) = CUShort(CnfgSnd01Prm.Snd0NameStr((2 * Indx) + 1)) << 8 And 65280
                ' Adding the even byte into the zeroed low half works like a bitwise Or only while
                ' that byte is 0 to 255. A larger value would carry into the high byte.
                MBWrRegBuf((RegAdd) + 39 + Indx) = MBWrRegBuf((RegAdd) + 39 + Indx) + CnfgSnd01Prm.Snd0NameStr(2 * Indx)

            Next

            '   Snd0 Low Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 47 + Indx) = CUShort(CnfgSnd01Prm.Snd0LowAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 47 + Indx) = MBWrRegBuf((RegAdd) + 47 + Indx) + CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx)

            Next

            '   Snd0 High Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 56 + Indx) = CUShort(CnfgSnd01Prm.Snd0HighAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 56 + Indx) = MBWrRegBuf((RegAdd) + 56 + Indx) + CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx)

            Next

            '   Snd1 Type Parameter
            MBWrRegBuf((RegAdd) + 65) = CnfgSnd01Prm.Snd1TypParam

            '   Snd1 Low Alarm Limit
            MBWrRegBuf((RegAdd) + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)

            '   Snd1 Low Warning Limit
            MBWrRegBuf((RegAdd) + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)

            '   Snd1 High Alarm Limit
            MBWrRegBuf((RegAdd) + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)

            '   Snd1 High Warning Limit
            MBWrRegBuf((RegAdd) + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)

            '   Snd1 Table
            For Indx = 0 To 31

                MBWrRegBuf((RegAdd) + 70 + Indx) = CUShort(CnfgSnd01Prm.Snd1Table(Indx) And &HFFFF)

            Next

            '   Snd1 Name String
            For Indx = 0 To 7

                MBWrRegBuf((RegAdd) + 102 + Indx) = CUShort(CnfgSnd01Prm.Snd1NameStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 102 + Indx) = MBWrRegBuf((RegAdd) + 102 + Indx) + CnfgSnd01Prm.Snd1NameStr(2 * Indx)

            Next

            '   Snd1 Low Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 110 + Indx) = CUShort(CnfgSnd01Prm.Snd1LowAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 110 + Indx) = MBWrRegBuf((RegAdd) + 110 + Indx) + CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx)

            Next

            '   Snd1 High Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 119 + Indx) = CUShort(CnfgSnd01Prm.Snd1HighAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 119 + Indx) = MBWrRegBuf((RegAdd) + 119 + Indx) + CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx)

            Next

            ChckSum = 0

            ' The sum covers offsets 2 to 127, which are all the data registers of the block. It
            ' leaves out the mark and the checksum register itself, so the value written at offset
            ' 1 never affects it. Each register adds its low byte plus its high byte. 252 bytes of
            ' at most 255 each give at most 64260, which fits in a UInt16, so the sum cannot
            ' overflow.
            For Indx = 2 To 127

                ' For example, a register holding 16961 adds 65 plus 66, that is 131.
                ChckSum = ChckSum + (MBWrRegBuf((RegAdd) + Indx) And 255) + (MBWrRegBuf((RegAdd) + Indx) >> 8)

            Next

            ' The computed sum goes to ChckSumBuf, index 6 for this block, while offset 1 of the
            ' write buffer stays 0. ChckSumBuf must already hold at least 7 elements. If it does
            ' not, the exception comes after the whole block has been written, and the function
            ' still returns 0.
            ChckSumBuf(6) = ChckSum

            ProcessStatus = 1

            InitGetCnfgSnd01Prm = ProcessStatus

        Catch Exp As Exception

            If False Then
                MsgBox("InitGetCnfgSnd01Prm() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Registers written before the failure stay in MBWrRegBuf, and ChckSumBuf(6) keeps its
            ' old value unless the failure came after it was set.
            InitGetCnfgSnd01Prm = 0

        End Try

    End Function


    '***************************************************************************************************
    ' Name        : InitSetCnfgSnd23Prm
    ' Description : Reads all the Snd23 Parameters from the register read buffer
    '               into CnfgSnd23Prm.
    ' Parameters  : None
    ' Returns     : Process Status
    '***************************************************************************************************
    Private Function InitSetCnfgSnd23Prm() As Byte

        Dim Indx As Integer
        Dim RegAdd As Integer
        Dim ProcessStatus As Byte

        Try

            ProcessStatus = 0

            ' This block uses the same layout as the block at 640, shifted by 128, so it spans
            ' registers 768 to 895.
            RegAdd = 768

            '   Block Init Mark
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(RegAdd)

            '   Block Init Checksum
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(RegAdd + 1)

            ' The same rule applies as for the block at 640: any other mark returns 0 with the
            ' other fields unchanged.
            If (CnfgSnd23Prm.BlockInitMark <> 43690) Then
                InitSetCnfgSnd23Prm = ProcessStatus
                Exit Function
            End If

            '   Snd2 Type Parameter
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf((RegAdd) + 2)

            '   Snd2 Low Alarm Limit
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf((RegAdd) + 3) Xor &H8000) - &H8000)

            '   Snd2 Low Warning Limit
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf((RegAdd) + 4) Xor &H8000) - &H8000)

            '   Snd2 High Alarm Limit
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf((RegAdd) + 5) Xor &H8000) - &H8000)

            '   Snd2 High Warning Limit
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf((RegAdd) + 6) Xor &H8000) - &H8000)

            '   Snd2 Table
            For Indx = 0 To 31

                CnfgSnd23Prm.Snd2Table(Indx) = CShort((MBRdRegBuf((RegAdd) + 7 + Indx) Xor &H8000) - &H8000)

            Next

            '   Snd2 Name String
            For Indx = 0 To 7

                CnfgSnd23Prm.Snd2NameStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 39 + Indx) And 255)
                CnfgSnd23Prm.Snd2NameStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 39 + Indx) >> 8) And 255)

            Next

            '   Snd2 Low Alarm String
            For Indx = 0 To 8

                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 47 + Indx) And 255)
                CnfgSnd23Prm.Snd2LowAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 47 + Indx) >> 8) And 255)

            Next

            '   Snd2 High Alarm String
            For Indx = 0 To 8

                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 56 + Indx) And 255)
                CnfgSnd23Prm.Snd2HighAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 56 + Indx) >> 8) And 255)

            Next

            '   Snd3 Type Parameter
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf((RegAdd) + 65)

            '   Snd3 Low Alarm Limit
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf((RegAdd) + 66) Xor &H8000) - &H8000)

            '   Snd3 Low Warning Limit
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf((RegAdd) + 67) Xor &H8000) - &H8000)

            '   Snd3 High Alarm Limit
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf((RegAdd) + 68) Xor &H8000) - &H8000)

            '   Snd3 High Warning Limit
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf((RegAdd) + 69) Xor &H8000) - &H8000)

            '   Snd3 Table
            For Indx = 0 To 31

                CnfgSnd23Prm.Snd3Table(Indx) = CShort((MBRdRegBuf((RegAdd) + 70 + Indx) Xor &H8000) - &H8000)

            Next

            '   Snd3 Name String
            For Indx = 0 To 7

                CnfgSnd23Prm.Snd3NameStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 102 + Indx) And 255)
                CnfgSnd23Prm.Snd3NameStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 102 + Indx) >> 8) And 255)

            Next

            '   Snd3 Low Alarm String
            For Indx = 0 To 8

                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 110 + Indx) And 255)
                CnfgSnd23Prm.Snd3LowAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 110 + Indx) >> 8) And 255)

            Next

            '   Snd3 High Alarm String
            For Indx = 0 To 8

                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 119 + Indx) And 255)
                CnfgSnd23Prm.Snd3HighAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 119 + Indx) >> 8) And 255)

            Next

            ' Status 1 is reached only after both channels have been copied in full.
            ProcessStatus = 1

            InitSetCnfgSnd23Prm = ProcessStatus

        Catch Exp As Exception

            If False Then
                MsgBox("InitSetCnfgSnd23Prm() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitSetCnfgSnd23Prm = 0

        End Try

    End Function


    '***************************************************************************************************
    ' Name        : InitGetCnfgSnd23Prm
    ' Description : Stores all the Snd23 Parameters into the register write buffer
    '               and computes the block checksum.
    ' Parameters  : None
    ' Returns     : Process Status
    '***************************************************************************************************
    Private Function InitGetCnfgSnd23Prm() As Byte

        Dim Indx As Integer
        Dim RegAdd As Integer
        Dim ProcessStatus As Byte
        Dim ChckSum As UInt16

        Try

            ProcessStatus = 0

            RegAdd = 768

            '   Block Init Mark
            MBWrRegBuf(RegAdd) = CnfgSnd23Prm.BlockInitMark

            '   Block Init Checksum
            MBWrRegBuf(RegAdd + 1) = 0

            ' The mark and a zero checksum are already written when this test fails. The rest of
            ' the block and ChckSumBuf(7) are left untouched.
            If (CnfgSnd23Prm.BlockInitMark <> 43690) Then
                InitGetCnfgSnd23Prm = ProcessStatus
                Exit Function
            End If

            '   Snd2 Type Parameter
            MBWrRegBuf((RegAdd) + 2) = CnfgSnd23Prm.Snd2TypParam

            '   Snd2 Low Alarm Limit
            MBWrRegBuf((RegAdd) + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)

            '   Snd2 Low Warning Limit
            MBWrRegBuf((RegAdd) + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)

            '   Snd2 High Alarm Limit
            MBWrRegBuf((RegAdd) + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)

            '   Snd2 High Warning Limit
            MBWrRegBuf((RegAdd) + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)

            '   Snd2 Table
            For Indx = 0 To 31

                MBWrRegBuf((RegAdd) + 7 + Indx) = CUShort(CnfgSnd23Prm.Snd2Table(Indx) And &HFFFF)

            Next

            '   Snd2 Name String
            For Indx = 0 To 7

                MBWrRegBuf((RegAdd) + 39 + Indx) = CUShort(CnfgSnd23Prm.Snd2NameStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 39 + Indx) = MBWrRegBuf((RegAdd) + 39 + Indx) + CnfgSnd23Prm.Snd2NameStr(2 * Indx)

            Next

            '   Snd2 Low Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 47 + Indx) = CUShort(CnfgSnd23Prm.Snd2LowAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 47 + Indx) = MBWrRegBuf((RegAdd) + 47 + Indx) + CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx)

            Next

            '   Snd2 High Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 56 + Indx) = CUShort(CnfgSnd23Prm.Snd2HighAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 56 + Indx) = MBWrRegBuf((RegAdd) + 56 + Indx) + CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx)

            Next

            '   Snd3 Type Parameter
            MBWrRegBuf((RegAdd) + 65) = CnfgSnd23Prm.Snd3TypParam

            '   Snd3 Low Alarm Limit
            MBWrRegBuf((RegAdd) + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)

            '   Snd3 Low Warning Limit
            MBWrRegBuf((RegAdd) + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)

            '   Snd3 High Alarm Limit
            MBWrRegBuf((RegAdd) + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)

            '   Snd3 High Warning Limit
            MBWrRegBuf((RegAdd) + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)

            '   Snd3 Table
            For Indx = 0 To 31

                MBWrRegBuf((RegAdd) + 70 + Indx) = CUShort(CnfgSnd23Prm.Snd3Table(Indx) And &HFFFF)

            Next

            '   Snd3 Name String
            For Indx = 0 To 7

                MBWrRegBuf((RegAdd) + 102 + Indx) = CUShort(CnfgSnd23Prm.Snd3NameStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 102 + Indx) = MBWrRegBuf((RegAdd) + 102 + Indx) + CnfgSnd23Prm.Snd3NameStr(2 * Indx)

            Next

            '   Snd3 Low Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 110 + Indx) = CUShort(CnfgSnd23Prm.Snd3LowAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 110 + Indx) = MBWrRegBuf((RegAdd) + 110 + Indx) + CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx)

            Next

            '   Snd3 High Alarm String
            For Indx = 0 To 8

                MBWrRegBuf((RegAdd) + 119 + Indx) = CUShort(CnfgSnd23Prm.Snd3HighAlrmStr((2 * Indx) + 1)) << 8 And 65280
                MBWrRegBuf((RegAdd) + 119 + Indx) = MBWrRegBuf((RegAdd) + 119 + Indx) + CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx)

            Next

            ChckSum = 0

            For Indx = 2 To 127

                ChckSum = ChckSum + (MBWrRegBuf((RegAdd) + Indx) And 255) + (MBWrRegBuf((RegAdd) + Indx) >> 8)

            Next

            ' Index 7 holds the sum for the block at 768, so ChckSumBuf needs at least 8 elements.
            ' Offset 1 of this block also stays 0.
            ChckSumBuf(7) = ChckSum

            ProcessStatus = 1

            InitGetCnfgSnd23Prm = ProcessStatus

        Catch Exp As Exception

            If False Then
                MsgBox("InitGetCnfgSnd23Prm() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitGetCnfgSnd23Prm = 0

        End Try

    End Function


    '***************************************************************************************************
    ' Name        : InitSetCnfgSnd45Prm
    ' Description : Reads all the Snd45 Parameters from the register read buffer
    '               into CnfgSnd45Prm.
    ' Parameters  : None
    ' Returns     : Process Status
    '***************************************************************************************************
    Private Function InitSetCnfgSnd45Prm() As Byte

        Dim Indx As Integer
        Dim RegAdd As Integer
        Dim ProcessStatus As Byte

        Try

            ProcessStatus = 0

            ' This block spans registers 896 to 1023 with the same layout as the two blocks before
            ' it.
            RegAdd = 896

            '   Block Init Mark
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(RegAdd)

            '   Block Init Checksum
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(RegAdd + 1)

            ' Any other mark returns 0, and the fields of CnfgSnd45Prm other than the mark and
            ' checksum keep their previous values.
            If (CnfgSnd45Prm.BlockInitMark <> 43690) Then
                InitSetCnfgSnd45Prm = ProcessStatus
                Exit Function
            End If

            '   Snd4 Type Parameter
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf((RegAdd) + 2)

            '   Snd4 Low Alarm Limit
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf((RegAdd) + 3) Xor &H8000) - &H8000)

            '   Snd4 Low Warning Limit
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf((RegAdd) + 4) Xor &H8000) - &H8000)

            '   Snd4 High Alarm Limit
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf((RegAdd) + 5) Xor &H8000) - &H8000)

            '   Snd4 High Warning Limit
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf((RegAdd) + 6) Xor &H8000) - &H8000)

            '   Snd4 Table
            For Indx = 0 To 31

                CnfgSnd45Prm.Snd4Table(Indx) = CShort((MBRdRegBuf((RegAdd) + 7 + Indx) Xor &H8000) - &H8000)

            Next

            '   Snd4 Name String
            For Indx = 0 To 7

                CnfgSnd45Prm.Snd4NameStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 39 + Indx) And 255)
                CnfgSnd45Prm.Snd4NameStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 39 + Indx) >> 8) And 255)

            Next

            '   Snd4 Low Alarm String
            For Indx = 0 To 8

                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 47 + Indx) And 255)
                CnfgSnd45Prm.Snd4LowAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 47 + Indx) >> 8) And 255)

            Next

            '   Snd4 High Alarm String
            For Indx = 0 To 8

                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 56 + Indx) And 255)
                CnfgSnd45Prm.Snd4HighAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 56 + Indx) >> 8) And 255)

            Next

            '   Snd5 Type Parameter
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf((RegAdd) + 65)

            '   Snd5 Low Alarm Limit
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf((RegAdd) + 66) Xor &H8000) - &H8000)

            '   Snd5 Low Warning Limit
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf((RegAdd) + 67) Xor &H8000) - &H8000)

            '   Snd5 High Alarm Limit
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf((RegAdd) + 68) Xor &H8000) - &H8000)

            '   Snd5 High Warning Limit
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf((RegAdd) + 69) Xor &H8000) - &H8000)

            '   Snd5 Table
            For Indx = 0 To 31

                CnfgSnd45Prm.Snd5Table(Indx) = CShort((MBRdRegBuf((RegAdd) + 70 + Indx) Xor &H8000) - &H8000)

            Next

            '   Snd5 Name String
            For Indx = 0 To 7

                CnfgSnd45Prm.Snd5NameStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 102 + Indx) And 255)
                CnfgSnd45Prm.Snd5NameStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 102 + Indx) >> 8) And 255)

            Next

            '   Snd5 Low Alarm String
            For Indx = 0 To 8

                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 110 + Indx) And 255)
                CnfgSnd45Prm.Snd5LowAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 110 + Indx) >> 8) And 255)

            Next

            '   Snd5 High Alarm String
            For Indx = 0 To 8

                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx) = (MBRdRegBuf((RegAdd) + 119 + Indx) And 255)
                CnfgSnd45Prm.Snd5HighAlrmStr((2 * Indx) + 1) = ((MBRdRegBuf((RegAdd) + 119 + Indx) >> 8) And 255)

            Next

            ' Status 1 is reached only after both channels have been copied in full.
            ProcessStatus = 1

            InitSetCnfgSnd45Prm = ProcessStatus

        Catch Exp As Exception

            If False Then
                MsgBox("InitSetCnfgSnd45Prm() : ---> " & Exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitSetCnfgSnd45Prm = 0

        End Try

    End Function


End Class
End Namespace
