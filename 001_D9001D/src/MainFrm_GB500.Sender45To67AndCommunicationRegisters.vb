' Converts sender and communication configuration structures to and from 16-bit register images
' held in shared buffers. The Get methods pack CnfgSnd45Prm and CnfgSnd67Prm into MBWrRegBuf at
' register offsets 896 and 1024, and each records a byte-sum checksum in ChckSumBuf. The Set
' methods unpack MBRdRegBuf at offsets 1024 and 1152 into CnfgSnd67Prm and CnfgCommPrm. Each
' 128-register block starts with an init mark in register 0 and a checksum slot in register 1, and
' a block whose mark is not &HAAAA is not unpacked and is reported by a 0 return. Text travels two
' bytes per register, low byte first, signed limits travel as 16-bit two's-complement patterns,
' and each method returns 1 on success and 0 on a wrong mark or any exception.
Imports System.Text.Encoding

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

#Region "Form class level variable declarations"

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Holds the sender 6 and 7 settings: InitSetCnfgSnd67Prm fills it from the read buffer and
    ''' InitGetCnfgSnd67Prm packs it into the write buffer, so a change made to it between those two
    ''' calls is what the Get method packs.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

#Enable Warning BC42105 ' Function doesn't return a value on all code paths

#End Region ' Form class level variable declarations

#Region "Form class functions definitions"

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Packs CnfgSnd45Prm into write registers 896 to 1023. Sender 4 occupies block registers 2 to
    ''' 64, and sender 5 uses the same layout shifted by 63, at 65 to 127.
    ''' </summary>
    Private Overloads Function InitGetCnfgSnd45Prm() As Byte
        Dim i, Offset As Integer
        Dim Temp As UShort
        Dim ReturnStatus As Byte

        Try
            ReturnStatus = 0
            Offset = 896
            MBWrRegBuf(Offset + 0) = CnfgSnd45Prm.BlockInitMark
            ' Register 1 is set to zero rather than to the checksum; the computed sum is kept in
            ' ChckSumBuf instead of in the block image.
            MBWrRegBuf(Offset + 1) = 0
            ' With a wrong mark, only registers 0 and 1 are written. The rest of the block keeps
            ' whatever MBWrRegBuf already held, and no checksum is stored.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                Return ReturnStatus
            End If
            MBWrRegBuf(Offset + 2) = CnfgSnd45Prm.Snd4TypParam
            ' Masking to 16 bits stores a signed limit as its two's-complement pattern, so -5
            ' becomes 65531 (&HFFFB). The Xor/subtract step in InitSetCnfgSnd67Prm turns such a
            ' pattern back into -5.
            MBWrRegBuf(Offset + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(Offset + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)
            ' The 32 table entries fill block registers 7 to 38.
            For i = 0 To 31
                MBWrRegBuf(Offset + 7 + i) = CUShort(CnfgSnd45Prm.Snd4Table(i) And &HFFFF)
            Next i
            For i = 0 To 7
                ' Each register carries two characters: the odd-indexed byte is shifted into the
                ' high half and the even-indexed byte is added into the low half. For example,
                ' &H41 at index 0 and &H42 at index 1 give &H4241, and eight registers hold the
                ' 16-byte name.
                MBWrRegBuf(Offset + 39 + i) = (CUShort(CnfgSnd45Prm.Snd4NameStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 39 + i) += CnfgSnd45Prm.Snd4NameStr(2 * i)
            Next i
            ' Each alarm text takes nine registers (18 bytes): the low-alarm text uses 47 to 55
            ' and the high-alarm text uses 56 to 64.
            For i = 0 To 8
                MBWrRegBuf(Offset + 47 + i) = (CUShort(CnfgSnd45Prm.Snd4LowAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 47 + i) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 56 + i) = (CUShort(CnfgSnd45Prm.Snd4HighAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 56 + i) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * i)
            Next i
            ' Sender 5 repeats the sender 4 layout 63 registers later, so its type is at 65, its
            ' limits are at 66 to 69, its table is at 70 to 101 and its texts start at 102.
            MBWrRegBuf(Offset + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(Offset + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(Offset + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(Offset + 70 + i) = CUShort(CnfgSnd45Prm.Snd5Table(i) And &HFFFF)
            Next i
            For i = 0 To 7
                MBWrRegBuf(Offset + 102 + i) = (CUShort(CnfgSnd45Prm.Snd5NameStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 102 + i) += CnfgSnd45Prm.Snd5NameStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 110 + i) = (CUShort(CnfgSnd45Prm.Snd5LowAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 110 + i) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 119 + i) = (CUShort(CnfgSnd45Prm.Snd5HighAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 119 + i) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * i)
            Next i
            ' The checksum is the sum of both bytes of registers 2 to 127, leaving out the mark
            ' and the checksum slot. The largest possible total is 126 × 2 × 255 = 64260, which
            ' fits in a UShort, so the additions cannot overflow.
            Temp = 0
            For i = 2 To 127
                Temp += MBWrRegBuf(Offset + i) And &HFF
                Temp += (MBWrRegBuf(Offset + i) >> 8) And &HFF
            Next i
            ' Slot 8 receives the sum for the block at 896; InitGetCnfgSnd67Prm puts the sum for
            ' the block at 1024 into slot 9.
            ChckSumBuf(8) = Temp
            ReturnStatus = 1
            Return ReturnStatus
        Catch ex As Exception
            ' The If False guard means the message box never appears, so a failure is visible to
            ' callers only as the 0 return.
            If False Then MsgBox("InitGetCnfgSnd45Prm() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ' Initialize the configuration parameters for Snd67PrmStrctr from global array
    Private Overloads Function InitSetCnfgSnd67Prm() As Byte
        ' Reads the 128 registers at 1024 of MBRdRegBuf using the same register layout that
        ' InitGetCnfgSnd67Prm writes.
        Dim i, BuffOffset As Integer
        Dim ReturnStatus As Byte

        Try
            ReturnStatus = 0
            BuffOffset = 1024
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(BuffOffset + 0)
            ' The checksum register is copied into the structure as read; this method does not
            ' recompute it or compare it with the data.
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(BuffOffset + 1)
            ' With a wrong mark, the method returns 0 after updating only BlockInitMark and
            ' BlockChckSum, so every sender field keeps its previous value.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                Return ReturnStatus
            End If
            ' SND 6 initialisations
            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(BuffOffset + 2)
            ' (x Xor &H8000) - &H8000 sign-extends a 16-bit register value. For example, 65531
            ' gives 32763 - 32768 = -5, while 5 gives 32773 - 32768 = 5, so for a 16-bit input the
            ' result is always in the Short range and CShort cannot overflow.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(BuffOffset + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(BuffOffset + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(BuffOffset + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(BuffOffset + 6) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd67Prm.Snd6Table(i) = CShort((MBRdRegBuf(BuffOffset + 7 + i) Xor &H8000) - &H8000)
            Next i
            For i = 0 To 7
                ' Unpacking mirrors the packing: the low byte goes to the even index and the high
                ' byte to the odd index, so &H4241 yields &H41 then &H42.
                CnfgSnd67Prm.Snd6NameStr(2 * i) = MBRdRegBuf(BuffOffset + 39 + i) And &HFF
                CnfgSnd67Prm.Snd6NameStr((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 39 + i) >> 8) And &HFF
            Next i
            For i = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * i) = MBRdRegBuf(BuffOffset + 47 + i) And &HFF
                CnfgSnd67Prm.Snd6LowAlrmStr((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 47 + i) >> 8) And &HFF
            Next i
            For i = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * i) = MBRdRegBuf(BuffOffset + 56 + i) And &HFF
                CnfgSnd67Prm.Snd6HighAlrmStr((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 56 + i) >> 8) And &HFF
            Next i
            ' SND 7 initialisations
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(BuffOffset + 65)
            ' Sender 7 fields sit 63 registers after the matching sender 6 fields, which matches
            ' the positions InitGetCnfgSnd67Prm writes.
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(BuffOffset + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(BuffOffset + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(BuffOffset + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(BuffOffset + 69) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd67Prm.Snd7Table(i) = CShort((MBRdRegBuf(BuffOffset + 70 + i) Xor &H8000) - &H8000)
            Next i
            For i = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * i) = MBRdRegBuf(BuffOffset + 102 + i) And &HFF
                CnfgSnd67Prm.Snd7NameStr((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 102 + i) >> 8) And &HFF
            Next i
            For i = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * i) = MBRdRegBuf(BuffOffset + 110 + i) And &HFF
                CnfgSnd67Prm.Snd7LowAlrmStr((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 110 + i) >> 8) And &HFF
            Next i
            For i = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * i) = MBRdRegBuf(BuffOffset + 119 + i) And &HFF
                CnfgSnd67Prm.Snd7HighAlrmStr((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 119 + i) >> 8) And &HFF
            Next i
            ReturnStatus = 1
            Return ReturnStatus
        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ' Write the configuration parameters of Snd67PrmStrctr to the global array
    Private Overloads Function InitGetCnfgSnd67Prm() As Byte
        ' Packs CnfgSnd67Prm into write registers 1024 to 1151, with the same field layout and
        ' checksum rule as InitGetCnfgSnd45Prm.
        Dim i, Offset As Integer
        Dim Temp As UShort
        Dim ReturnStatus As Byte

        Try
            ReturnStatus = 0
            Offset = 1024
            MBWrRegBuf(Offset + 0) = CnfgSnd67Prm.BlockInitMark
            MBWrRegBuf(Offset + 1) = 0
            ' With a wrong mark, only registers 1024 and 1025 are written and ChckSumBuf(9) keeps
            ' its previous value.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                Return ReturnStatus
            End If
            MBWrRegBuf(Offset + 2) = CnfgSnd67Prm.Snd6TypParam
            ' Limits and table entries are masked to 16 bits, so negative values read by
            ' InitSetCnfgSnd67Prm go back as their two's-complement patterns.
            MBWrRegBuf(Offset + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(Offset + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(Offset + 7 + i) = CUShort(CnfgSnd67Prm.Snd6Table(i) And &HFFFF)
            Next i
            For i = 0 To 7
                MBWrRegBuf(Offset + 39 + i) = (CUShort(CnfgSnd67Prm.Snd6NameStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 39 + i) += CnfgSnd67Prm.Snd6NameStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 47 + i) = (CUShort(CnfgSnd67Prm.Snd6LowAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 47 + i) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 56 + i) = (CUShort(CnfgSnd67Prm.Snd6HighAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 56 + i) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * i)
            Next i
            MBWrRegBuf(Offset + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(Offset + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(Offset + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(Offset + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(Offset + 70 + i) = CUShort(CnfgSnd67Prm.Snd7Table(i) And &HFFFF)
            Next i
            For i = 0 To 7
                MBWrRegBuf(Offset + 102 + i) = (CUShort(CnfgSnd67Prm.Snd7NameStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 102 + i) += CnfgSnd67Prm.Snd7NameStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 110 + i) = (CUShort(CnfgSnd67Prm.Snd7LowAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 110 + i) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * i)
            Next i
            For i = 0 To 8
                MBWrRegBuf(Offset + 119 + i) = (CUShort(CnfgSnd67Prm.Snd7HighAlrmStr((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(Offset + 119 + i) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * i)
            Next i
            ' This is the same byte sum over block registers 2 to 127 as for the sender 4/5 block,
            ' with the same 64260 ceiling.
            Temp = 0
            For i = 2 To 127
                Temp += MBWrRegBuf(Offset + i) And &HFF
                Temp += (MBWrRegBuf(Offset + i) >> 8) And &HFF
            Next i
            ' Slot 9 receives this block's sum.
            ChckSumBuf(9) = Temp
            ReturnStatus = 1
            Return ReturnStatus
        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ' Initialize the configuration parameters for CommPrmStrctr
    Private Overloads Function InitSetCnfgCommPrm() As Byte
        ' Unpacks the communication block at registers 1152 to 1279 into CnfgCommPrm. Unlike the
        ' sender Get methods, it computes no checksum.
        Dim i, BuffOffset As Integer
        Dim ReturnStatus As Byte

        Try
            ReturnStatus = 0
            BuffOffset = 1152
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(BuffOffset + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(BuffOffset + 1)
            ' With a wrong mark, only BlockInitMark and BlockChckSum change and the method returns
            ' 0.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Return ReturnStatus
            End If
            ' Site ID (registers 2 to 12), serial number (13 to 23) and ping address (24 to 34)
            ' each take eleven registers, or 22 bytes. Because they share that length, one loop
            ' fills all three.
            For i = 0 To 10
                CnfgCommPrm.EngineSiteID((2 * i) + 0) = MBRdRegBuf(BuffOffset + 2 + i) And &HFF
                CnfgCommPrm.EngineSiteID((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 2 + i) >> 8) And &HFF
                CnfgCommPrm.EngineSerialNo((2 * i) + 0) = MBRdRegBuf(BuffOffset + 13 + i) And &HFF
                CnfgCommPrm.EngineSerialNo((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 13 + i) >> 8) And &HFF
                CnfgCommPrm.PingAddress((2 * i) + 0) = MBRdRegBuf(BuffOffset + 24 + i) And &HFF
                CnfgCommPrm.PingAddress((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 24 + i) >> 8) And &HFF
            Next i
            ' These are the 16-byte fields: four phone numbers at 35 to 66, then APN user name,
            ' password, APN name and SMS service centre number at 83 to 114. The DNS field that
            ' lies between the two groups is read separately.
            For i = 0 To 7
                CnfgCommPrm.PhoneNumber1((2 * i) + 0) = MBRdRegBuf(BuffOffset + 35 + i) And &HFF
                CnfgCommPrm.PhoneNumber1((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 35 + i) >> 8) And &HFF
                CnfgCommPrm.PhoneNumber2((2 * i) + 0) = MBRdRegBuf(BuffOffset + 43 + i) And &HFF
                CnfgCommPrm.PhoneNumber2((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 43 + i) >> 8) And &HFF
                CnfgCommPrm.PhoneNumber3((2 * i) + 0) = MBRdRegBuf(BuffOffset + 51 + i) And &HFF
                CnfgCommPrm.PhoneNumber3((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 51 + i) >> 8) And &HFF
                CnfgCommPrm.PhoneNumber4((2 * i) + 0) = MBRdRegBuf(BuffOffset + 59 + i) And &HFF
                CnfgCommPrm.PhoneNumber4((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 59 + i) >> 8) And &HFF
                CnfgCommPrm.APNUserName((2 * i) + 0) = MBRdRegBuf(BuffOffset + 83 + i) And &HFF
                CnfgCommPrm.APNUserName((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 83 + i) >> 8) And &HFF
                CnfgCommPrm.APNPassword((2 * i) + 0) = MBRdRegBuf(BuffOffset + 91 + i) And &HFF
                CnfgCommPrm.APNPassword((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 91 + i) >> 8) And &HFF
                CnfgCommPrm.APNName((2 * i) + 0) = MBRdRegBuf(BuffOffset + 99 + i) And &HFF
                CnfgCommPrm.APNName((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 99 + i) >> 8) And &HFF
                CnfgCommPrm.SMSServCenterNo((2 * i) + 0) = MBRdRegBuf(BuffOffset + 107 + i) And &HFF
                CnfgCommPrm.SMSServCenterNo((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 107 + i) >> 8) And &HFF
            Next i
            ' The DNS extension takes registers 67 to 76 for bytes 0 to 19. The next statement
            ' adds byte 20 from the low half of register 77 and leaves its high byte unread, and
            ' registers 78 to 82 are not read by this method.
            For i = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn((2 * i) + 0) = MBRdRegBuf(BuffOffset + 67 + i) And &HFF
                CnfgCommPrm.DNSDomainNameExtn((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 67 + i) >> 8) And &HFF
            Next i
            CnfgCommPrm.DNSDomainNameExtn(10 * 2) = MBRdRegBuf(BuffOffset + 77) And &HFF
            ' Each address is four bytes taken from two registers, low byte first. For example, if
            ' register 115 holds &HA8C0, NetworkIP(0) becomes &HC0 and NetworkIP(1) becomes &HA8.
            ' The address pairs start at 115, 117, 119, 121, 123 and 125.
            For i = 0 To 2 - 1
                CnfgCommPrm.NetworkIP((2 * i) + 0) = (MBRdRegBuf(BuffOffset + 115 + i)) And &HFF
                CnfgCommPrm.NetworkIP((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 115 + i) >> 8) And &HFF
                CnfgCommPrm.GatewayIP((2 * i) + 0) = (MBRdRegBuf(BuffOffset + 117 + i)) And &HFF
                CnfgCommPrm.GatewayIP((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 117 + i) >> 8) And &HFF
                CnfgCommPrm.SubnetMask((2 * i) + 0) = (MBRdRegBuf(BuffOffset + 119 + i)) And &HFF
                CnfgCommPrm.SubnetMask((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 119 + i) >> 8) And &HFF
                CnfgCommPrm.UserIPNumber1((2 * i) + 0) = (MBRdRegBuf(BuffOffset + 121 + i)) And &HFF
                CnfgCommPrm.UserIPNumber1((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 121 + i) >> 8) And &HFF
                CnfgCommPrm.UserIPNumber2((2 * i) + 0) = (MBRdRegBuf(BuffOffset + 123 + i)) And &HFF
                CnfgCommPrm.UserIPNumber2((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 123 + i) >> 8) And &HFF
                CnfgCommPrm.UserIPNumber3((2 * i) + 0) = (MBRdRegBuf(BuffOffset + 125 + i)) And &HFF
                CnfgCommPrm.UserIPNumber3((2 * i) + 1) = (MBRdRegBuf(BuffOffset + 125 + i) >> 8) And &HFF
            Next i
            ' Register 127, the last of the block, is split into two filler bytes, low half first.
            CnfgCommPrm.DummyByte1 = (MBRdRegBuf(BuffOffset + 127)) And &HFF
            CnfgCommPrm.DummyByte2 = (MBRdRegBuf(BuffOffset + 127) >> 8) And &HFF
            ReturnStatus = 1
            Return ReturnStatus
        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

#End Region ' Form class functions definitions


End Class
End Namespace
