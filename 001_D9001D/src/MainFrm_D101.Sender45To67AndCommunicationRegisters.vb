' Copies configuration blocks between in-memory structures and 128-register windows of the
' register buffers, and all four routines return 1 on success or 0 otherwise. The "Get" routines
' pack a structure into MBWrRegBuf and put a byte-sum checksum of the packed registers into
' ChckSumBuf, and the "Set" routines unpack MBRdRegBuf registers back into a structure. Each block
' begins with a marker register, which must equal &HAAAA for the routine to go past its first two
' fields, and a checksum register. The two-channel sound blocks share one layout: per channel a
' type register, four signed limits, a 32-entry table and three byte strings, packed two bytes per
' register with the low byte first. An exception makes a routine return 0, and a message box is
' shown only when DebugOn is set.
Imports System.Diagnostics.Process
Imports D9001D.MBVariable
Imports D9001D.ConfigStrctr


Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ' Communication Parameters variables
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

    'Checksum variables

    '################################################
    'Initialise Get Configuration Sound4 & 5 Parameters
    '################################################
    Private Function InitGetCnfgSnd45Prm() As Byte
        ' CkSum cannot overflow here: at most 126 registers times (255 + 255) gives 64260, which
        ' is below the UInt16 limit of 65535.
        Dim CkSum As UInt16
        Dim IntVar1 As Integer
        Dim BaseAddress As Integer
        Dim LocalByte As Byte


        Try

            ' Starting at 0 makes the early return for a missing marker report failure.
            LocalByte = 0

            ' The block spans registers 896 to 1023 (offsets 0..127). Sound4 fills offsets 2..64
            ' and Sound5 fills offsets 65..127 with the same layout shifted by 63.
            BaseAddress = 896                                               ' Points to Snd4 & Snd5 Parameters Start Address
            ' The marker and a zero checksum are written before the marker test, so even an
            ' uninitialised block has its first two registers updated.
            MBWrRegBuf(BaseAddress + 0) = CnfgSnd45Prm.BlockInitMark        ' Load Data Block Initialisation Marker
            MBWrRegBuf(BaseAddress + 1) = 0                                 ' Load Data Block Check Sum (holds value '0')

            ' When the marker is missing, this returns 0 and leaves offsets 2..127 and
            ' ChckSumBuf(8) holding whatever they held before.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                ' Block has not been Initialised

                ' No need to Initialis this Block - return
                Return LocalByte
            End If


            ' ### Sound4 Parameters ###
            MBWrRegBuf(BaseAddress + 2) = CnfgSnd45Prm.Snd4TypParam             ' Units, Offset, NoDispDecPts, IsSigned
            ' Masking to 16 bits keeps the two's-complement bit pattern of a signed limit, so -5
            ' is stored as 65531 (&HFFFB). The Set routines turn this back into -5 with their
            ' Xor-and-subtract step.
            MBWrRegBuf(BaseAddress + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)

            ' The 32 table entries fill offsets 7..38, one entry per register.
            For IntVar1 = 0 To (16 * 2) - 1
                MBWrRegBuf(BaseAddress + 7 + IntVar1) = CUShort(CnfgSnd45Prm.Snd4Table(IntVar1) And &HFFFF)
            Next

            ' Sixteen name bytes go into eight registers at offsets 39..46. The odd-indexed byte
            ' becomes the high half, so bytes &H12 (index 0) and &H34 (index 1) give register
            ' &H3412.
            For IntVar1 = 0 To (4 * 2) - 1
                MBWrRegBuf(BaseAddress + 39 + IntVar1) = CUShort((CUShort(CnfgSnd45Prm.Snd4NameStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                ' The low half is zero after the line above, so adding the even-indexed byte fills
                ' only the low half and does not carry into the high byte.
                MBWrRegBuf(BaseAddress + 39 + IntVar1) += CnfgSnd45Prm.Snd4NameStr(2 * IntVar1)
            Next

            ' The bound is inclusive (0 To 8), so nine registers at offsets 47..55 carry eighteen
            ' bytes, indices 0..17 of the low-alarm string.
            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 47 + IntVar1) = CUShort((CUShort(CnfgSnd45Prm.Snd4LowAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 47 + IntVar1) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * IntVar1)
            Next

            ' These nine registers at offsets 56..64 end just before Sound5 starts at offset 65.
            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 56 + IntVar1) = CUShort((CUShort(CnfgSnd45Prm.Snd4HighAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 56 + IntVar1) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * IntVar1)
            Next

            ' ---- End of Sound4 Parameters ----


            ' ### Sound5 Parameters ###
            MBWrRegBuf(BaseAddress + 65) = CnfgSnd45Prm.Snd5TypParam              ' Units, Offset, NoDispDecPts, IsSigned
            ' Sound5 repeats the Sound4 packing: limits at 66..69, table at 70..101, name at
            ' 102..109, low alarm at 110..118 and high alarm at 119..127.
            MBWrRegBuf(BaseAddress + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

            For IntVar1 = 0 To (16 * 2) - 1
                MBWrRegBuf(BaseAddress + 70 + IntVar1) = CUShort(CnfgSnd45Prm.Snd5Table(IntVar1) And &HFFFF)
            Next

            For IntVar1 = 0 To (4 * 2) - 1
                MBWrRegBuf(BaseAddress + 102 + IntVar1) = CUShort((CUShort(CnfgSnd45Prm.Snd5NameStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 102 + IntVar1) += CnfgSnd45Prm.Snd5NameStr(2 * IntVar1)
            Next

            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 110 + IntVar1) = CUShort((CUShort(CnfgSnd45Prm.Snd5LowAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 110 + IntVar1) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * IntVar1)
            Next

            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 119 + IntVar1) = CUShort((CUShort(CnfgSnd45Prm.Snd5HighAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 119 + IntVar1) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * IntVar1)
            Next

            ' ---- End of Sound5 Parameters ----


            ' Calculate Data Block Checksum : Add all bytes in Block except Data Block Checksum
            CkSum = 0
            ' This sums both bytes of every register from offset 2 to 127, leaving out the marker
            ' and the checksum slot. For example, a register holding &H3412 adds &H12 + &H34 = 70.
            For IntVar1 = 2 To (128 - 1)
                CkSum += (MBWrRegBuf(BaseAddress + IntVar1) And &HFF) + (MBWrRegBuf(BaseAddress + IntVar1) >> 8)
            Next

            ' The sum goes into ChckSumBuf, not into offset 1, which keeps the 0 written above.
            ChckSumBuf(8) = CkSum                                      ' Load Data Block Check Sum


            ' Reaching this line means offsets 0..127 are all written and the checksum is stored.
            LocalByte = 1
            Return LocalByte

        Catch ex As Exception
            ' Any exception, such as an index past an array bound, ends in a return of 0.
            ' Registers written before the failure keep their new values.
            If (DebugOn) Then
                MsgBox("InitGetCnfgSnd45Prm() : ---> " + ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If

            Return 0
        End Try

    End Function


    '################################################
    'Initialise Set Configuration Sound 6 & 7 Parameters
    '################################################
    Private Function InitSetCnfgSnd67Prm() As Byte
        Dim IntVar1 As Integer
        Dim BaseAddress As Integer
        Dim LocalByte As Byte


        Try

            LocalByte = 0

            ' This reads the same 128-register layout that InitGetCnfgSnd67Prm writes, but from
            ' MBRdRegBuf instead of MBWrRegBuf.
            BaseAddress = 1024                                               ' Points to Snd6 & Snd7 Parameters Start Address
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(BaseAddress + 0)         ' Block Initialisation Marker
            ' The checksum is stored as read. This routine never compares it with the block
            ' contents.
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(BaseAddress + 1)          ' Block Check Sum (holds value '0')

            ' When the marker differs, only BlockInitMark and BlockChckSum change, and every other
            ' field of CnfgSnd67Prm keeps its earlier value.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                ' Block has not been Initialised

                ' No need to Initialis this Block - return
                Return LocalByte
            End If


            ' ### Sound6 Parameters ###
            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(BaseAddress + 2)          ' Units, Offset, NoDispDecPts, IsSigned
            ' Xor with &H8000 followed by subtracting &H8000 sign-extends a 16-bit register.
            ' &HFFFB becomes &H7FFB - &H8000 = -5 and &H0005 becomes &H8005 - &H8000 = 5, so the
            ' result always fits CShort.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(BaseAddress + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(BaseAddress + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(BaseAddress + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(BaseAddress + 6) Xor &H8000) - &H8000)

            ' Each of the 32 table registers at offsets 7..38 is sign-extended in the same way.
            For IntVar1 = 0 To 31
                CnfgSnd67Prm.Snd6Table(IntVar1) = CShort((MBRdRegBuf(BaseAddress + 7 + IntVar1) Xor &H8000) - &H8000)
            Next

            For IntVar1 = 0 To 7
                ' The low byte goes to the even index and the high byte to the odd index, which
                ' undoes the packing in InitGetCnfgSnd67Prm: &H3412 gives &H12 at index 0 and &H34
                ' at index 1.
                CnfgSnd67Prm.Snd6NameStr(2 * IntVar1) = MBRdRegBuf(BaseAddress + 39 + IntVar1) And &HFF
                CnfgSnd67Prm.Snd6NameStr((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 39 + IntVar1) >> 8) And &HFF
            Next

            ' The inclusive bound gives nine registers (offsets 47..55) and eighteen bytes,
            ' indices 0..17.
            For IntVar1 = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * IntVar1) = MBRdRegBuf(BaseAddress + 47 + IntVar1) And &HFF
                CnfgSnd67Prm.Snd6LowAlrmStr((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 47 + IntVar1) >> 8) And &HFF
            Next

            ' These nine registers at offsets 56..64 fill indices 0..17 of the high-alarm string.
            For IntVar1 = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * IntVar1) = MBRdRegBuf(BaseAddress + 56 + IntVar1) And &HFF
                CnfgSnd67Prm.Snd6HighAlrmStr((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 56 + IntVar1) >> 8) And &HFF
            Next

            ' ---- End od Sound6 Parameters ----


            ' ### Sound7 Parameters ###
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(BaseAddress + 65)
            ' Sound7 mirrors Sound6 at offsets 65..127, with the same sign extension and the same
            ' low-byte-first order.
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(BaseAddress + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(BaseAddress + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(BaseAddress + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(BaseAddress + 69) Xor &H8000) - &H8000)

            For IntVar1 = 0 To 31
                CnfgSnd67Prm.Snd7Table(IntVar1) = CShort((MBRdRegBuf(BaseAddress + 70 + IntVar1) Xor &H8000) - &H8000)
            Next

            For IntVar1 = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * IntVar1) = MBRdRegBuf(BaseAddress + 102 + IntVar1) And &HFF
                CnfgSnd67Prm.Snd7NameStr((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 102 + IntVar1) >> 8) And &HFF
            Next

            For IntVar1 = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * IntVar1) = MBRdRegBuf(BaseAddress + 110 + IntVar1) And &HFF
                CnfgSnd67Prm.Snd7LowAlrmStr((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 110 + IntVar1) >> 8) And &HFF
            Next

            For IntVar1 = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * IntVar1) = MBRdRegBuf(BaseAddress + 119 + IntVar1) And &HFF
                CnfgSnd67Prm.Snd7HighAlrmStr((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 119 + IntVar1) >> 8) And &HFF
            Next

            ' ---- End od Sound7 Parameters ----


            LocalByte = 1
            ' On this path every offset from 2 to 127 has been copied into CnfgSnd67Prm.
            Return LocalByte

        Catch ex As Exception
            ' If an exception occurs, any fields assigned before it keep their new values, so the
            ' structure may be only partly updated even though 0 is returned.
            If (DebugOn) Then
                MsgBox("InitSetCnfgSnd67Prm() : ---> " + ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If

            Return 0
        End Try

    End Function


    '################################################
    'Initialise Get Configuration Sound 6 & 7 Parameters
    '################################################
    Private Function InitGetCnfgSnd67Prm() As Byte
        ' As in the Sound4/5 routine, the largest possible sum of 64260 fits this UInt16.
        Dim CkSum As UInt16
        Dim IntVar1 As Integer
        Dim BaseAddress As Integer
        Dim LocalByte As Byte


        Try

            LocalByte = 0

            ' This block occupies registers 1024 to 1151, with the same offset layout as the
            ' Sound4/5 block at 896.
            BaseAddress = 1024                                              ' Points to Snd6 & Snd7 Parameters Start Address
            MBWrRegBuf(BaseAddress + 0) = CnfgSnd67Prm.BlockInitMark        ' Load Data Block Initialisation Marker
            ' These two registers are written before the marker test, so an uninitialised block
            ' still has its marker echoed and its checksum register cleared.
            MBWrRegBuf(BaseAddress + 1) = 0                                 ' Load Data Block Check Sum (holds value '0')

            ' When the marker is missing, this returns 0 without touching offsets 2..127 or
            ' ChckSumBuf(9).
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                ' Block has not been Initialised

                ' No need to Initialis this Block - return
                Return LocalByte
            End If


            ' ### Sound6 Parameters ###
            MBWrRegBuf(BaseAddress + 2) = CnfgSnd67Prm.Snd6TypParam             ' Units, Offset, NoDispDecPts, IsSigned
            ' The same 16-bit masking is used, so a negative limit is stored as its
            ' two's-complement pattern.
            MBWrRegBuf(BaseAddress + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)

            For IntVar1 = 0 To (16 * 2) - 1
                MBWrRegBuf(BaseAddress + 7 + IntVar1) = CUShort(CnfgSnd67Prm.Snd6Table(IntVar1) And &HFFFF)
            Next

            ' The odd byte is shifted into the high half and the even byte is added into the low
            ' half, so the layout matches what InitSetCnfgSnd67Prm unpacks.
            For IntVar1 = 0 To (4 * 2) - 1
                MBWrRegBuf(BaseAddress + 39 + IntVar1) = CUShort((CUShort(CnfgSnd67Prm.Snd6NameStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 39 + IntVar1) += CnfgSnd67Prm.Snd6NameStr(2 * IntVar1)
            Next

            ' The inclusive 0 To 8 bound gives nine registers, offsets 47..55.
            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 47 + IntVar1) = CUShort((CUShort(CnfgSnd67Prm.Snd6LowAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 47 + IntVar1) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * IntVar1)
            Next

            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 56 + IntVar1) = CUShort((CUShort(CnfgSnd67Prm.Snd6HighAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 56 + IntVar1) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * IntVar1)
            Next

            ' ---- End od Sound6 Parameters ----


            ' ### Sound7 Parameters ###
            MBWrRegBuf(BaseAddress + 65) = CnfgSnd67Prm.Snd7TypParam              ' Units, Offset, NoDispDecPts, IsSigned
            MBWrRegBuf(BaseAddress + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddress + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)

            ' The Sound7 table fills offsets 70..101, one signed entry per register.
            For IntVar1 = 0 To (16 * 2) - 1
                MBWrRegBuf(BaseAddress + 70 + IntVar1) = CUShort(CnfgSnd67Prm.Snd7Table(IntVar1) And &HFFFF)
            Next

            For IntVar1 = 0 To (4 * 2) - 1
                MBWrRegBuf(BaseAddress + 102 + IntVar1) = CUShort((CUShort(CnfgSnd67Prm.Snd7NameStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 102 + IntVar1) += CnfgSnd67Prm.Snd7NameStr(2 * IntVar1)
            Next

            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 110 + IntVar1) = CUShort((CUShort(CnfgSnd67Prm.Snd7LowAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 110 + IntVar1) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * IntVar1)
            Next

            ' This loop writes the last register of the block, offset 127.
            For IntVar1 = 0 To (4 * 2)
                MBWrRegBuf(BaseAddress + 119 + IntVar1) = CUShort((CUShort(CnfgSnd67Prm.Snd7HighAlrmStr((2 * IntVar1) + 1)) << 8) And &HFF00)
                MBWrRegBuf(BaseAddress + 119 + IntVar1) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * IntVar1)
            Next

            ' ---- End od Sound7 Parameters ----

            ' Calculate Data Block Checksum : Add all bytes in Block except Data Block Checksum
            CkSum = 0
            ' Both bytes of offsets 2..127 are summed, leaving out the marker and the checksum
            ' slot, exactly as in InitGetCnfgSnd45Prm.
            For IntVar1 = 2 To (128 - 1)
                CkSum += (MBWrRegBuf(BaseAddress + IntVar1) And &HFF) + (MBWrRegBuf(BaseAddress + IntVar1) >> 8)
            Next

            ' This checksum goes into slot 9, and the Sound4/5 block uses slot 8.
            ChckSumBuf(9) = CkSum       ' Load Data Block Check Sum


            LocalByte = 1
            Return LocalByte

        Catch ex As Exception
            If (DebugOn) Then
                MsgBox("InitGetCnfgSnd67Prm() : ---> " + ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If

            Return 0
        End Try

    End Function


    '################################################
    'Initialise Set Configuration Communication Parameters
    '################################################
    Private Function InitSetCnfgCommPrm() As Byte
        Dim IntVar1 As Integer
        Dim BaseAddress As Integer
        Dim LocalByte As Byte


        Try

            LocalByte = 0

            ' This reads the block at MBRdRegBuf offset 896, and the same marker rule decides
            ' whether any field past the checksum is read.
            BaseAddress = 896                                                ' Points to Configuration Commumication Parameters Start Address
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(BaseAddress + 0)          ' Block Initialisation Marker
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(BaseAddress + 1)           ' Block Check Sum (holds value '0')

            ' When the marker differs, only BlockInitMark and BlockChckSum change in CnfgCommPrm.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                ' Block has not been Initialised

                ' No need to Initialis this Block - return
                Return LocalByte
            End If

            ' Each of the eleven passes unpacks one register into each of three 22-byte fields:
            ' site ID from offsets 2..12, serial number from 13..23 and ping address from 24..34.
            For IntVar1 = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * IntVar1) = MBRdRegBuf(BaseAddress + 2 + IntVar1) And &HFF
                CnfgCommPrm.EngineSiteID((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 2 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.EngineSerialNo(2 * IntVar1) = MBRdRegBuf(BaseAddress + 13 + IntVar1) And &HFF
                CnfgCommPrm.EngineSerialNo((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 13 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.PingAddress(2 * IntVar1) = MBRdRegBuf(BaseAddress + 24 + IntVar1) And &HFF
                CnfgCommPrm.PingAddress((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 24 + IntVar1) >> 8) And &HFF
            Next

            ' The eight passes fill eight 16-byte fields: the four phone numbers from offsets
            ' 35..66, then APN user name, APN password, APN name and SMS service centre number
            ' from 83..114.
            For IntVar1 = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * IntVar1) = MBRdRegBuf(BaseAddress + 35 + IntVar1) And &HFF
                CnfgCommPrm.PhoneNumber1((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 35 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber2(2 * IntVar1) = MBRdRegBuf(BaseAddress + 43 + IntVar1) And &HFF
                CnfgCommPrm.PhoneNumber2((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 43 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber3(2 * IntVar1) = MBRdRegBuf(BaseAddress + 51 + IntVar1) And &HFF
                CnfgCommPrm.PhoneNumber3((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 51 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber4(2 * IntVar1) = MBRdRegBuf(BaseAddress + 59 + IntVar1) And &HFF
                CnfgCommPrm.PhoneNumber4((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 59 + IntVar1) >> 8) And &HFF

                ' The jump from offset 66 to 83 skips 67..82. Of these, 67..77 are read below as
                ' the domain-name field and 78..82 are not read in this routine.
                CnfgCommPrm.APNUserName(2 * IntVar1) = MBRdRegBuf(BaseAddress + 83 + IntVar1) And &HFF
                CnfgCommPrm.APNUserName((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 83 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.APNPassword(2 * IntVar1) = MBRdRegBuf(BaseAddress + 91 + IntVar1) And &HFF
                CnfgCommPrm.APNPassword((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 91 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.APNName(2 * IntVar1) = MBRdRegBuf(BaseAddress + 99 + IntVar1) And &HFF
                CnfgCommPrm.APNName((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 99 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.SMSServCenterNo(2 * IntVar1) = MBRdRegBuf(BaseAddress + 107 + IntVar1) And &HFF
                CnfgCommPrm.SMSServCenterNo((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 107 + IntVar1) >> 8) And &HFF
            Next

            ' Ten registers at offsets 67..76 give bytes 0..19.
            For IntVar1 = 0 To (10 - 1)
                CnfgCommPrm.DNSDomainNameExtn(2 * IntVar1) = MBRdRegBuf(BaseAddress + 67 + IntVar1) And &HFF
                CnfgCommPrm.DNSDomainNameExtn((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 67 + IntVar1) >> 8) And &HFF
            Next
            ' The 21st byte, index 20, comes only from the low half of offset 77, and the high
            ' half of that register is not read.
            CnfgCommPrm.DNSDomainNameExtn(20) = MBRdRegBuf(BaseAddress + 77) And &HFF


            ' Two registers per address give four bytes each, covering offsets 115..126 for the
            ' six address fields.
            For IntVar1 = 0 To 1
                CnfgCommPrm.NetworkIP(2 * IntVar1) = MBRdRegBuf(BaseAddress + 115 + IntVar1) And &HFF
                CnfgCommPrm.NetworkIP((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 115 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.GatewayIP(2 * IntVar1) = MBRdRegBuf(BaseAddress + 117 + IntVar1) And &HFF
                CnfgCommPrm.GatewayIP((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 117 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.SubnetMask(2 * IntVar1) = MBRdRegBuf(BaseAddress + 119 + IntVar1) And &HFF
                CnfgCommPrm.SubnetMask((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 119 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber1(2 * IntVar1) = MBRdRegBuf(BaseAddress + 121 + IntVar1) And &HFF
                CnfgCommPrm.UserIPNumber1((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 121 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber2(2 * IntVar1) = MBRdRegBuf(BaseAddress + 123 + IntVar1) And &HFF
                CnfgCommPrm.UserIPNumber2((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 123 + IntVar1) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber3(2 * IntVar1) = MBRdRegBuf(BaseAddress + 125 + IntVar1) And &HFF
                CnfgCommPrm.UserIPNumber3((2 * IntVar1) + 1) = (MBRdRegBuf(BaseAddress + 125 + IntVar1) >> 8) And &HFF
            Next

            ' The last register, offset 127, is split into two single bytes, low half first.
            CnfgCommPrm.DummyByte1 = MBRdRegBuf(BaseAddress + 127) And &HFF
            CnfgCommPrm.DummyByte2 = (MBRdRegBuf(BaseAddress + 127) >> 8) And &HFF

            ' Success means every offset from 2 to 127 was read, except 78..82 and the high half
            ' of 77.
            LocalByte = 1
            Return LocalByte

        Catch ex As Exception
            If (DebugOn) Then
                MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
            End If

            ' If an exception occurs, fields assigned before it keep their new values, so
            ' CnfgCommPrm may be only partly updated.
            Return 0
        End Try

    End Function

End Class
End Namespace
