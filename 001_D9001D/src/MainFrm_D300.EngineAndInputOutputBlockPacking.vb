' Moves four 128-register configuration blocks between the struct fields CnfgEngPrm, CnfgExtrPrm,
' CnfgIOPrm and CnfgSnd01Prm and the register buffers, at offsets &H100, &H180, &H200 and &H280.
' Three InitSet functions unpack MBRdRegBuf into a struct. Four InitGet functions pack a struct
' into MBWrRegBuf and store a byte-sum of the block's registers 2 to 127 in ChckSumBuf, at indices
' 3 to 6 in that order. Register 0 of every block carries the mark &HAAAA; when the mark is absent
' the function stops and returns 0, as it does on any exception, and returns 1 otherwise. Text
' fields go two bytes per register, low byte first, and pairs of byte arrays share the register
' where one ends and the next begins.
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the fields of the block at register offset &amp;H280; InitSetCnfgSnd01Prm fills it
    ''' from MBRdRegBuf and InitGetCnfgSnd01Prm copies it back into MBWrRegBuf.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr

    ''' <summary>
    ''' Packs CnfgEngPrm into MBWrRegBuf at &amp;H100, one value per register: DRegParam fills
    ''' registers 2 to 17, SRegParam 18 to 119 and BitParam 120 to 127, so the whole block is
    ''' written before the checksum is taken.
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte

        Dim K As Integer
        Dim BuffItm As UInt16

        Dim Indx As Integer

        Try
            InitGetCnfgEngPrm = 0
            Indx = &H100
            ' The mark is written even when it is wrong, so register 0 mirrors the struct in both
            ' outcomes.
            MBWrRegBuf(Indx + 0) = CnfgEngPrm.BlockInitMark

            '### !!! NOT USED WOULD CAUSE COLLISION WITH GLOBAL CHECKSUM !!!
            '### IF BLOCK CODE FURTHER ELSE THAN TO COLLISION CHECK  !!!
            ' Should not be used ????????????????????????????????
            ' this case in use of board !!!!! ##################################
            MBWrRegBuf(Indx + 1) = 0
            '#### !!! 

            If (CnfgEngPrm.BlockInitMark <> &HAAAA) Then
                ' Without the mark the payload registers and ChckSumBuf(3) keep their old contents
                ' and the result stays 0.
                Exit Function
            End If

            For K = 0 To 15
                MBWrRegBuf(Indx + 2 + K) = CnfgEngPrm.DRegParam(K)
            Next

            For K = 0 To 101
                MBWrRegBuf(Indx + 18 + K) = CnfgEngPrm.SRegParam(K)
            Next

            For K = 0 To 7
                MBWrRegBuf(Indx + 120 + K) = CnfgEngPrm.BitParam(K)
            Next

            ' The checksum adds the low and the high byte of each register from 2 to 127, leaving
            ' out the mark and checksum registers; a register holding &H1234 adds &H12 + &H34 =
            ' &H46. For 16-bit values each register adds at most 510, so 126 registers total at
            ' most 64260 and the UInt16 sum cannot overflow.
            BuffItm = 0
            For K = 2 To 127
                BuffItm = BuffItm + (MBWrRegBuf(Indx + K) And &HFF) + (MBWrRegBuf(Indx + K) >> 8)
            Next

            ' Index 3 belongs to this block; the other InitGet functions use 4, 5 and 6.
            ChckSumBuf(3) = BuffItm
            InitGetCnfgEngPrm = 1

        Catch ex As Exception
            ' The message box never shows, so an exception only turns into a return value of 0.
            If (False) Then
                MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgEngPrm = 0
        End Try

    End Function


    ''' <summary>
    ''' Unpacks MBRdRegBuf at &amp;H180 into CnfgExtrPrm in exactly the layout InitGetCnfgExtrPrm
    ''' writes, so any change to one register position must be made in both.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte

        Dim K As Integer
        Dim Indx As Integer

        Try

            InitSetCnfgExtrPrm = 0
            Indx = &H180

            ' Mark and checksum are stored before the check, so after a missing mark CnfgExtrPrm
            ' keeps that bad mark and InitGetCnfgExtrPrm then stops at its own check; the stored
            ' checksum is not compared with anything here.
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(Indx + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(Indx + 1)

            If (CnfgExtrPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For K = 0 To 7
                ' Each DRegParam spans two registers, high word first: registers &H0001 and &H2345
                ' give &H00012345. K = 7 reads registers 16 and 17, the last before SRegParam.
                CnfgExtrPrm.DRegParam(K) = MBRdRegBuf(Indx + 2 + K * 2) * 65536UI + MBRdRegBuf(Indx + 3 + K * 2)
            Next

            For K = 0 To 59
                CnfgExtrPrm.SRegParam(K) = MBRdRegBuf(Indx + 18 + K)
            Next

            ' EMailAddress2a and 2b share registers 78 to 98. Bytes 0 to 19 of 2a sit in 78 to 87,
            ' register 88 carries 2a(20) and 2b(0), and bytes 1 to 20 of 2b follow in 89 to 98; 3a
            ' and 3b use 99 to 119 the same way. For K = 2, register 80 gives 2a(4) and 2a(5), and
            ' register 91 gives 2b(5) and 2b(6).
            For K = 0 To 9
                CnfgExtrPrm.EMailAddress2a(K * 2 + 0) = MBRdRegBuf(Indx + 78 + K) And &HFFUS
                CnfgExtrPrm.EMailAddress2a(K * 2 + 1) = (MBRdRegBuf(Indx + 78 + K) >> 8) And &HFFUS
                CnfgExtrPrm.EMailAddress2b(K * 2 + 1) = MBRdRegBuf(Indx + 89 + K) And &HFFUS
                CnfgExtrPrm.EMailAddress2b(K * 2 + 2) = (MBRdRegBuf(Indx + 89 + K) >> 8) And &HFFUS

                CnfgExtrPrm.EMailAddress3a(K * 2 + 0) = MBRdRegBuf(Indx + 99 + K) And &HFFUS
                CnfgExtrPrm.EMailAddress3a(K * 2 + 1) = (MBRdRegBuf(Indx + 99 + K) >> 8) And &HFFUS
                CnfgExtrPrm.EMailAddress3b(K * 2 + 1) = MBRdRegBuf(Indx + 110 + K) And &HFFUS
                CnfgExtrPrm.EMailAddress3b(K * 2 + 2) = (MBRdRegBuf(Indx + 110 + K) >> 8) And &HFFUS
            Next

            ' These bridge registers hold the last byte of each a array in the low half and the
            ' first byte of its b array in the high half, which the loop above skips.
            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(Indx + 88) And &HFFUS
            CnfgExtrPrm.EMailAddress2b(0) = (MBRdRegBuf(Indx + 88) >> 8) And &HFFUS

            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(Indx + 109) And &HFFUS
            CnfgExtrPrm.EMailAddress3b(0) = (MBRdRegBuf(Indx + 109) >> 8) And &HFFUS

            ' BitParam closes the block at registers 120 to 127, so all 128 registers are read.
            For K = 0 To 7
                CnfgExtrPrm.BitParam(K) = MBRdRegBuf(Indx + 120 + K)
            Next

            InitSetCnfgExtrPrm = 1

        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgExtrPrm = 0
        End Try

    End Function


    ''' <summary>
    ''' Packs CnfgExtrPrm into MBWrRegBuf at &amp;H180 in the layout InitSetCnfgExtrPrm reads, then
    ''' stores the checksum in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte

        Dim K As Integer
        Dim BuffItm As UInt16

        Dim Indx As Integer

        Try

            InitGetCnfgExtrPrm = 0
            Indx = &H180
            MBWrRegBuf(Indx + 0) = CnfgExtrPrm.BlockInitMark

            '### !!! NOT USED WOULD CAUSE COLLISION WITH GLOBAL CHECKSUM !!!
            '### IF BLOCK CODE FURTHER ELSE THAN TO COLLISION CHECK  !!!
            ' Should not be used ????????????????????????????????
            ' this case in use of board !!!!! ##################################
            MBWrRegBuf(Indx + 1) = 0
            '#### !!! 

            If (CnfgExtrPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For K = 0 To 7
                ' The 32-bit value is split high word first: &H00012345 puts &H0001 in register 2
                ' and &H2345 in register 3.
                MBWrRegBuf(Indx + 2 + K * 2) = (CnfgExtrPrm.DRegParam(K) >> 16) And &HFFFFUS
                MBWrRegBuf(Indx + 3 + K * 2) = CnfgExtrPrm.DRegParam(K) And &HFFFFUS
            Next

            For K = 0 To 59
                MBWrRegBuf(Indx + 18 + K) = CnfgExtrPrm.SRegParam(K)
            Next


            '########################################################################
            '########################################################################
            '#########################################################################

            For K = 0 To 9

                ' Each text register is built in two steps: the even-index byte goes in as the low
                ' half, then the odd-index byte is shifted up and added; the masks keep each byte
                ' in its own half, so 'A' (&H41) then 'B' (&H42) give &H4241.
                MBWrRegBuf(Indx + 78 + K) = (CnfgExtrPrm.EMailAddress2a(K * 2 + 0)) And &HFFUS

                MBWrRegBuf(Indx + 78 + K) = MBWrRegBuf(Indx + 78 + K) + _
                                            (((CUShort(CnfgExtrPrm.EMailAddress2a(K * 2 + 1)) << 8)) And &HFF00US)

                ' The b arrays start at index 1 here because index 0 is packed into register 88 or
                ' 109 after the loop.
                MBWrRegBuf(Indx + 89 + K) = (CnfgExtrPrm.EMailAddress2b(K * 2 + 1)) And &HFFUS

                MBWrRegBuf(Indx + 89 + K) = MBWrRegBuf(Indx + 89 + K) + _
                                            (((CUShort(CnfgExtrPrm.EMailAddress2b(K * 2 + 2)) << 8)) And &HFF00US)


                MBWrRegBuf(Indx + 99 + K) = (CnfgExtrPrm.EMailAddress3a(K * 2 + 0)) And &HFFUS

                MBWrRegBuf(Indx + 99 + K) = MBWrRegBuf(Indx + 99 + K) + _
                                            (((CUShort(CnfgExtrPrm.EMailAddress3a(K * 2 + 1)) << 8)) And &HFF00US)

                MBWrRegBuf(Indx + 110 + K) = (CnfgExtrPrm.EMailAddress3b(K * 2 + 1)) And &HFFUS

                MBWrRegBuf(Indx + 110 + K) = MBWrRegBuf(Indx + 110 + K) + _
                                             (((CUShort(CnfgExtrPrm.EMailAddress3b(K * 2 + 2)) << 8)) And &HFF00US)

            Next

            ' Register 88 joins 2a(20) low and 2b(0) high, the same split InitSetCnfgExtrPrm
            ' undoes.
            MBWrRegBuf(Indx + 88) = (CnfgExtrPrm.EMailAddress2a(20)) And &HFFUS

            MBWrRegBuf(Indx + 88) = MBWrRegBuf(Indx + 88) + _
                                    (((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8)) And &HFF00US)


            MBWrRegBuf(Indx + 109) = (CnfgExtrPrm.EMailAddress3a(20)) And &HFFUS

            MBWrRegBuf(Indx + 109) = MBWrRegBuf(Indx + 109) + _
                                    (((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8)) And &HFF00US)

            For K = 0 To 7
                MBWrRegBuf(Indx + 120 + K) = CnfgExtrPrm.BitParam(K)
            Next


            ' Same byte-sum as the engine block, over all 126 payload registers.
            BuffItm = 0

            For K = 2 To 127

                BuffItm = BuffItm + (MBWrRegBuf(Indx + K) And &HFF) + (MBWrRegBuf(Indx + K) >> 8)

            Next

            ' Left unchanged when the mark check fails or an exception occurs before this point.
            ChckSumBuf(4) = BuffItm

            InitGetCnfgExtrPrm = 1

        Catch ex As Exception

            '#### TO FURTHER DEBUG REMOVE COMMENT BY *FALSE* #############
            '###########################################################
            If (False) Then
                MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgExtrPrm = 0
        End Try

    End Function


    ''' <summary>
    ''' Unpacks MBRdRegBuf at &amp;H200 into CnfgIOPrm: DigINParam from registers 2 to 45,
    ''' DigOUTParam from 46 to 85, LEDParam from 86 to 93, EMailAddress1a and 1b from 94 to 114 and
    ''' APNNameExtn from 115 to 122; registers 123 to 127 are not read.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte

        Dim K As Integer
        Dim Indx As Integer

        Try

            InitSetCnfgIOPrm = 0
            Indx = &H200

            ' As in the other InitSet functions, the mark is kept in the struct even when it fails
            ' the check below.
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(Indx + 0)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(Indx + 1)

            If (CnfgIOPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For K = 0 To 43
                CnfgIOPrm.DigINParam(K) = MBRdRegBuf(Indx + 2 + K)
            Next

            For K = 0 To 39
                CnfgIOPrm.DigOUTParam(K) = MBRdRegBuf(Indx + 46 + K)
            Next

            For K = 0 To 7
                CnfgIOPrm.LEDParam(K) = MBRdRegBuf(Indx + 86 + K)
            Next

            For K = 0 To 9
                ' 1a bytes 0 to 19 come from registers 94 to 103, register 104 bridges 1a(20) and
                ' 1b(0), and 1b bytes 1 to 20 come from 105 to 114.
                CnfgIOPrm.EMailAddress1a(K * 2 + 0) = MBRdRegBuf(Indx + 94 + K) And &HFFUS
                CnfgIOPrm.EMailAddress1a(K * 2 + 1) = (MBRdRegBuf(Indx + 94 + K) >> 8) And &HFFUS
                CnfgIOPrm.EMailAddress1b(K * 2 + 1) = MBRdRegBuf(Indx + 105 + K) And &HFFUS
                CnfgIOPrm.EMailAddress1b(K * 2 + 2) = (MBRdRegBuf(Indx + 105 + K) >> 8) And &HFFUS
            Next

            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(Indx + 104) And &HFFUS
            CnfgIOPrm.EMailAddress1b(0) = (MBRdRegBuf(Indx + 104) >> 8) And &HFFUS

            For K = 0 To 7
                ' APNNameExtn takes 16 bytes from eight registers, the low half to the even index.
                CnfgIOPrm.APNNameExtn(K * 2) = MBRdRegBuf(Indx + 115 + K) And &HFFUS
                CnfgIOPrm.APNNameExtn(K * 2 + 1) = (MBRdRegBuf(Indx + 115 + K) >> 8) And &HFFUS
            Next

            InitSetCnfgIOPrm = 1

        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgIOPrm = 0
        End Try

    End Function


    ''' <summary>
    ''' Packs CnfgIOPrm into MBWrRegBuf at &amp;H200 in the layout InitSetCnfgIOPrm reads and stores
    ''' the checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte

        Dim K As Integer
        Dim BuffItm As UInt16
        Dim Indx As Integer

        Try

            InitGetCnfgIOPrm = 0
            Indx = &H200
            MBWrRegBuf(Indx + 0) = CnfgIOPrm.BlockInitMark

            '### !!! NOT USED WOULD CAUSE COLLISION WITH GLOBAL CHECKSUM !!!
            '### IF BLOCK CODE FURTHER ELSE THAN TO COLLISION CHECK  !!!
            ' Should not be used ????????????????????????????????
            ' this case in use of board !!!!! ##################################
            MBWrRegBuf(Indx + 1) = 0
            '#### !!! 

            If (CnfgIOPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For K = 0 To 43
                MBWrRegBuf(Indx + 2 + K) = CnfgIOPrm.DigINParam(K)
            Next

            For K = 0 To 39
                MBWrRegBuf(Indx + 46 + K) = CnfgIOPrm.DigOUTParam(K)
            Next

            For K = 0 To 7
                MBWrRegBuf(Indx + 86 + K) = CnfgIOPrm.LEDParam(K)
            Next

            For K = 0 To 9

                ' Same two-step packing as the other blocks: even byte low, odd byte shifted into
                ' the high half.
                MBWrRegBuf(Indx + 94 + K) = (CnfgIOPrm.EMailAddress1a(K * 2 + 0)) And &HFFUS

                MBWrRegBuf(Indx + 94 + K) = MBWrRegBuf(Indx + 94 + K) + _
                                           (((CUShort(CnfgIOPrm.EMailAddress1a(K * 2 + 1)) << 8)) And &HFF00US)

                MBWrRegBuf(Indx + 105 + K) = (CnfgIOPrm.EMailAddress1b(K * 2 + 1)) And &HFFUS

                MBWrRegBuf(Indx + 105 + K) = MBWrRegBuf(Indx + 105 + K) + _
                                           (((CUShort(CnfgIOPrm.EMailAddress1b(K * 2 + 2)) << 8)) And &HFF00US)
            Next

            ' Register 104 is the bridge between the last byte of 1a and the first byte of 1b.
            MBWrRegBuf(Indx + 104) = (CnfgIOPrm.EMailAddress1a(20)) And &HFFUS

            MBWrRegBuf(Indx + 104) = MBWrRegBuf(Indx + 104) + _
                                     (((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8)) And &HFF00US)


            For K = 0 To 7

                MBWrRegBuf(Indx + 115 + K) = (CnfgIOPrm.APNNameExtn(K * 2)) And &HFFUS

                MBWrRegBuf(Indx + 115 + K) = MBWrRegBuf(Indx + 115 + K) + _
                                             (((CUShort(CnfgIOPrm.APNNameExtn(K * 2 + 1)) << 8)) And &HFF00US)
            Next

            ' Registers 123 to 127 are not written in this function yet still enter the sum, so
            ' whatever MBWrRegBuf already holds there is counted in ChckSumBuf(5).
            BuffItm = 0
            For K = 2 To 127
                BuffItm = BuffItm + (MBWrRegBuf(Indx + K) And &HFF) + (MBWrRegBuf(Indx + K) >> 8)
            Next

            ChckSumBuf(5) = BuffItm
            InitGetCnfgIOPrm = 1

        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgIOPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgIOPrm = 0
        End Try

    End Function


    ''' <summary>
    ''' Unpacks MBRdRegBuf at &amp;H280 into CnfgSnd01Prm as two halves of one shape: Snd0 in
    ''' registers 2 to 64 and Snd1 in 65 to 127, each with a type register, four limits, a 32-entry
    ''' table, an 8-register name and two 9-register strings.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte

        Dim K As Integer
        Dim Indx As Integer

        Try

            InitSetCnfgSnd01Prm = 0
            Indx = &H280

            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(Indx + 0)
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(Indx + 1)

            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(Indx + 2)
            ' Limits and table entries are signed; BitConverter reinterprets the register's 16
            ' bits without changing them, so 65531 (&HFFFB) becomes -5.
            CnfgSnd01Prm.Snd0LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 3)), 0)
            CnfgSnd01Prm.Snd0LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 4)), 0)
            CnfgSnd01Prm.Snd0HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 5)), 0)
            CnfgSnd01Prm.Snd0HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 6)), 0)
            For K = 0 To 31
                CnfgSnd01Prm.Snd0Table(K) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 7 + K)), 0)
            Next
            For K = 0 To 7
                ' Names hold 16 bytes and the alarm strings 18 bytes each, low half of each
                ' register to the even index.
                CnfgSnd01Prm.Snd0NameStr(K * 2) = MBRdRegBuf(Indx + 39 + K) And &HFFUS
                CnfgSnd01Prm.Snd0NameStr(K * 2 + 1) = (MBRdRegBuf(Indx + 39 + K) >> 8) And &HFFUS
            Next
            For K = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(K * 2) = MBRdRegBuf(Indx + 47 + K) And &HFFUS
                CnfgSnd01Prm.Snd0LowAlrmStr(K * 2 + 1) = (MBRdRegBuf(Indx + 47 + K) >> 8) And &HFFUS
            Next
            For K = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(K * 2) = MBRdRegBuf(Indx + 56 + K) And &HFFUS
                CnfgSnd01Prm.Snd0HighAlrmStr(K * 2 + 1) = (MBRdRegBuf(Indx + 56 + K) >> 8) And &HFFUS
            Next

            ' Snd1 repeats the Snd0 layout shifted by 63 registers: type 2 becomes 65, table 7
            ' becomes 70, name 39 becomes 102 and the strings 47 and 56 become 110 and 119.
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(Indx + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 66)), 0)
            CnfgSnd01Prm.Snd1LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 67)), 0)
            CnfgSnd01Prm.Snd1HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 68)), 0)
            CnfgSnd01Prm.Snd1HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 69)), 0)
            For K = 0 To 31
                CnfgSnd01Prm.Snd1Table(K) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Indx + 70 + K)), 0)
            Next

            For K = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(K * 2) = MBRdRegBuf(Indx + 102 + K) And &HFFUS
                CnfgSnd01Prm.Snd1NameStr(K * 2 + 1) = (MBRdRegBuf(Indx + 102 + K) >> 8) And &HFFUS
            Next
            For K = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(K * 2) = MBRdRegBuf(Indx + 110 + K) And &HFFUS
                CnfgSnd01Prm.Snd1LowAlrmStr(K * 2 + 1) = (MBRdRegBuf(Indx + 110 + K) >> 8) And &HFFUS
            Next
            For K = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(K * 2) = MBRdRegBuf(Indx + 119 + K) And &HFFUS
                CnfgSnd01Prm.Snd1HighAlrmStr(K * 2 + 1) = (MBRdRegBuf(Indx + 119 + K) >> 8) And &HFFUS
            Next

            InitSetCnfgSnd01Prm = 1

        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgSnd01Prm = 0
        End Try

    End Function


    ''' <summary>
    ''' Packs CnfgSnd01Prm into MBWrRegBuf at &amp;H280 in the layout InitSetCnfgSnd01Prm reads; the
    ''' two halves fill registers 2 to 127 with no gap, and the checksum goes to ChckSumBuf(6).
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        Dim K As Integer
        Dim BuffItm As UInt16
        Dim Indx As Integer

        Try

            InitGetCnfgSnd01Prm = 0
            Indx = &H280
            MBWrRegBuf(Indx + 0) = CnfgSnd01Prm.BlockInitMark

            '### !!! NOT USED WOULD CAUSE COLLISION WITH GLOBAL CHECKSUM !!!
            '### IF BLOCK CODE FURTHER ELSE THAN TO COLLISION CHECK  !!!
            ' Should not be used ????????????????????????????????
            ' this case in use of board !!!!! ##################################
            MBWrRegBuf(Indx + 1) = 0
            '#### !!! 

            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            MBWrRegBuf(Indx + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Signed values go out as their raw 16 bits, so -5 is written as 65531 (&HFFFB), the
            ' inverse of the read side.
            MBWrRegBuf(Indx + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0LowAlrmLim), 0)
            MBWrRegBuf(Indx + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0LowWarnLim), 0)
            MBWrRegBuf(Indx + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0HighAlrmLim), 0)
            MBWrRegBuf(Indx + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0HighWarnLim), 0)

            For K = 0 To 31
                MBWrRegBuf(Indx + 7 + K) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0Table(K)), 0)
            Next

            For K = 0 To 7
                ' Here the odd byte is placed in the high half first and the even byte added after
                ' it, giving the same low-byte-first layout the read side expects: bytes &H41 and
                ' &H42 at indices 0 and 1 give &H4241.
                MBWrRegBuf(Indx + 39 + K) = (CUShort(CnfgSnd01Prm.Snd0NameStr(K * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(Indx + 39 + K) = MBWrRegBuf(Indx + 39 + K) + CnfgSnd01Prm.Snd0NameStr(K * 2)
            Next
            For K = 0 To 8
                MBWrRegBuf(Indx + 47 + K) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(K * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(Indx + 47 + K) = MBWrRegBuf(Indx + 47 + K) + CnfgSnd01Prm.Snd0LowAlrmStr(K * 2)
            Next
            For K = 0 To 8
                MBWrRegBuf(Indx + 56 + K) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(K * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(Indx + 56 + K) = MBWrRegBuf(Indx + 56 + K) + CnfgSnd01Prm.Snd0HighAlrmStr(K * 2)
            Next

            ' Snd1 starts right after the last Snd0 string register, 64, at the same 63-register
            ' shift used when reading.
            MBWrRegBuf(Indx + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(Indx + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1LowAlrmLim), 0)
            MBWrRegBuf(Indx + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1LowWarnLim), 0)
            MBWrRegBuf(Indx + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1HighAlrmLim), 0)
            MBWrRegBuf(Indx + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1HighWarnLim), 0)
            For K = 0 To 31
                MBWrRegBuf(Indx + 70 + K) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1Table(K)), 0)
            Next


            For K = 0 To 7
                MBWrRegBuf(Indx + 102 + K) = (CUShort(CnfgSnd01Prm.Snd1NameStr(K * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(Indx + 102 + K) = MBWrRegBuf(Indx + 102 + K) + CnfgSnd01Prm.Snd1NameStr(K * 2)
            Next
            For K = 0 To 8
                MBWrRegBuf(Indx + 110 + K) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(K * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(Indx + 110 + K) = MBWrRegBuf(Indx + 110 + K) + CnfgSnd01Prm.Snd1LowAlrmStr(K * 2)
            Next
            For K = 0 To 8
                MBWrRegBuf(Indx + 119 + K) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(K * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(Indx + 119 + K) = MBWrRegBuf(Indx + 119 + K) + CnfgSnd01Prm.Snd1HighAlrmStr(K * 2)
            Next


            ' Byte-sum over registers 2 to 127, all of which this function has just written.
            BuffItm = 0
            For K = 2 To 127
                BuffItm = BuffItm + (MBWrRegBuf(Indx + K) And &HFF) + (MBWrRegBuf(Indx + K) >> 8)
            Next
            ChckSumBuf(6) = BuffItm

            InitGetCnfgSnd01Prm = 1

        Catch ex As Exception

            '#### TO FURTHER DEBUG REMOVE COMMENT BY *FALSE* #############
            '###########################################################
            If (False) Then
                MsgBox("InitGetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any exception, including one after part of the block was written, leaves the result
            ' at 0 and ChckSumBuf(6) unchanged.
            InitGetCnfgSnd01Prm = 0
        End Try

    End Function

End Class
End Namespace
