' Moves fixed-layout configuration blocks between the register buffers MBRdRegBuf and MBWrRegBuf
' and the parameter structures held by the form. Each block is 128 registers at a fixed base: 512
' for digital IO, 640 for sounders 0 and 1, and 768 for sounders 2 and 3. Offset 0 holds an init
' mark that must equal &HAAAA, and offset 1 is a checksum slot. The InitSet routines decode
' MBRdRegBuf into CnfgSnd01Prm or CnfgSnd23Prm. The InitGet routines encode the matching structure
' back into MBWrRegBuf at the same offsets and store a byte-sum checksum in ChckSumBuf. An InitGet
' routine encodes only when its structure already carries the mark, which InitSet copies in, so
' the usual order is InitSet then InitGet; every routine returns 1 on success and 0 otherwise.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.ComponentModel
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices


Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    '   ****************************************************************************
    '    Module/Form Name:           MainFrm.frm
    '    Module/Form Short Name:     MainFrm_D100
    '   ****************************************************************************

    '   ****************************************************************************
    '    Module/Form Global Parameters And Methods
    '   ****************************************************************************

    '       Various Configuration Parameters
    '       --------------------------------

    ' DigItalIOParam Structure:     Refer Structures In Parameters Form

    ' Snd01Prm (Byte)
    ' ---------------------------------------------------------------
    ' BlockInitMark                               0
    ' BlockChckSum                                1
    ' Snd0TypParam                                2
    ' Snd0LowAlrmLim                              3
    ' Snd0LowWarnLim                              4
    ' Snd0HighAlrmLim                             5
    ' Snd0HighWarnLim                             6
    ' Snd0Table                                   (7-38)
    ' Snd0NameStr (Byte)                           39-46
    ' Snd0LowAlrmStr (Byte)                        47-55
    ' Snd0HighAlrmStr (Byte)                       56-64
    ' Snd1TypParam                                65
    ' Snd1LowAlrmLim                              66
    ' Snd1LowWarnLim                              67
    ' Snd1HighAlrmLim                             68
    ' Snd1HighWarnLim                             69
    ' Snd1Table                                   (70-101)
    ' Snd1NameStr (Byte)                           102-109
    ' Snd1LowAlrmStr (Byte)                        110-118
    ' Snd1HighAlrmStr (Byte)                       119-127
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr

    ' Snd23Prm (Byte)
    ' ---------------------------------------------------------------
    ' BlockInitMark                               0
    ' BlockChckSum                                1
    ' Snd2TypParam                                2
    ' Snd2LowAlrmLim                              3
    ' Snd2LowWarnLim                              4
    ' Snd2HighAlrmLim                             5
    ' Snd2HighWarnLim                             6
    ' Snd2Table                                   (7-38)
    ' Snd2NameStr (Byte)                           39-46
    ' Snd2LowAlrmStr (Byte)                        47-55
    ' Snd2HighAlrmStr (Byte)                       56-64
    ' Snd3TypParam                                65
    ' Snd3LowAlrmLim                              66
    ' Snd3LowWarnLim                              67
    ' Snd3HighAlrmLim                             68
    ' Snd3HighWarnLim                             69
    ' Snd3Table                                   (70-101)
    ' Snd3NameStr (Byte)                           102-109
    ' Snd3LowAlrmStr (Byte)                        110-118
    ' Snd3HighAlrmStr (Byte)                       119-127
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

    '       Config Registers Checksum Buffer
    '       --------------------------------

    '   ****************************************************************************
    '    Module/Form Specific Routines
    '   ****************************************************************************

    '       Initialize, Read, Write Configuration Parameters
    '       -----------------------------------------

    Private Function InitGetCnfgIOPrm() As Byte

        ' Description: Initialize And Get Backplane Digital IO Configuration Parameters 

        ' Routine Name:             InitGetCnfgIOPrm()                    
        ' Routine Short Name:       InitGetCnfgIOPrm

        '   ****************************************************************************
        '    Subroutine Specific Declarations        
        '   ****************************************************************************

        ' Local Variable Declarations
        ' ---------------------------
        ' Local Name                Type                    Description

        Dim ChckSum As UShort                           ' Block Check Sum
        ' Indx walks a structure array and the register offset together, while CPtr is the block's
        ' base register, so block offset n lives at MBWrRegBuf(512 + n).
        Dim Indx As Integer                             ' Pointer Array Index 
        Dim CPtr As Integer

        ' Holds the return value, which is 0 when the mark is missing or an exception occurs and 1
        ' once the whole block and its checksum are written.
        Dim CmdID As Byte                               ' Operation Return Values (If Nonzero Call Failed)

        Try

            CmdID = 0
            ' The digital IO block occupies registers 512 to 639 of MBWrRegBuf, which are offsets
            ' 0 to 127 relative to CPtr.
            CPtr = 512

            '       Initialize Committed Config Parameters
            '       --------------------------------------

            MBWrRegBuf(CPtr + 0) = CnfgIOPrm.BlockInitMark
            ' The mark is copied out even before it is validated, and offset 1 is written as 0.
            ' The computed checksum goes to ChckSumBuf(5) rather than into the block.
            MBWrRegBuf(CPtr + 1) = 0

            ' Ensure Valid Block Initialized (This Routine Must Be Called Before Reading Device
            ' Config. Eg D9006A_MB_LdCmd_SetCnfgInDIO_SndDtaInBlk, Which Writes Into MBRdRegBase
            ' Array, Has Been Called (Generally During Application Startup) And Returned No Error

            If (CnfgIOPrm.BlockInitMark <> &HAAAA) Then

                ' Returning 0 here leaves offsets 2 to 127 as they were and does not update
                ' ChckSumBuf(5).
                InitGetCnfgIOPrm = CmdID
                Exit Function

            End If

            ' Initialize All DigIN Configuration Parameters

            For Indx = 0 To 43
                ' The 44 digital input values fill offsets 2 to 45, one value per register with no
                ' packing.
                MBWrRegBuf(CPtr + 2 + Indx) = CnfgIOPrm.DigINParam(Indx)
            Next Indx

            ' Initialize All DigOUT Configuration Parameters

            For Indx = 0 To 39
                ' The 40 digital output values fill offsets 46 to 85, continuing directly after
                ' the inputs.
                MBWrRegBuf(CPtr + 46 + Indx) = CnfgIOPrm.DigOUTParam(Indx)
            Next Indx

            'Initialize All LED Configuration Parameters

            For Indx = 0 To 7
                ' The 8 LED values fill offsets 86 to 93.
                MBWrRegBuf(CPtr + 86 + Indx) = CnfgIOPrm.LEDParam(Indx)
            Next Indx

            'Initialize All Email Configuration Parameters
            For Indx = 0 To 9

                ' Two bytes go into each register, low half first: byte 2*Indx goes to the low
                ' half and byte 2*Indx+1 to the high half. Bytes 0 to 19 of EMailAddress1a
                ' therefore fill offsets 94 to 103, and for example bytes &H41 and &H42 give
                ' &H4241.
                MBWrRegBuf(CPtr + 94 + Indx) = CUShort(CnfgIOPrm.EMailAddress1a(2 * Indx) And &HFF)
                MBWrRegBuf(CPtr + 94 + Indx) += CUShort((CUShort(CnfgIOPrm.EMailAddress1a(2 * Indx + 1)) << 8) And &HFF00)
                ' The second address is shifted by one byte because its byte 0 already sits in the
                ' high half of offset 104. This loop packs EMailAddress1b bytes 1 to 20 into
                ' offsets 105 to 114.
                MBWrRegBuf(CPtr + 105 + Indx) = CUShort(CnfgIOPrm.EMailAddress1b(2 * Indx + 1) And &HFF)
                MBWrRegBuf(CPtr + 105 + Indx) += CUShort((CUShort(CnfgIOPrm.EMailAddress1b(2 * Indx + 2)) << 8) And &HFF00)
            Next Indx

            ' Offset 104 straddles both addresses, with byte 20 of EMailAddress1a in the low half
            ' and byte 0 of EMailAddress1b in the high half. The 42 bytes thus form one unbroken
            ' byte stream across offsets 94 to 114.
            MBWrRegBuf(CPtr + 104) = CUShort(CnfgIOPrm.EMailAddress1a(20) And &HFF)
            MBWrRegBuf(CPtr + 104) += CUShort((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00)

            'Initialize All APN Configuration Parameters
            For Indx = 0 To 7

                ' Bytes 0 to 15 of APNNameExtn are packed the same way into offsets 115 to 122.
                ' Offsets 123 to 127 are not written by this routine, so whatever they hold still
                ' enters the checksum below.
                MBWrRegBuf(CPtr + 115 + Indx) = CUShort(CnfgIOPrm.APNNameExtn(2 * Indx) And &HFF)
                MBWrRegBuf(CPtr + 115 + Indx) += CUShort((CUShort(CnfgIOPrm.APNNameExtn(2 * Indx + 1)) << 8) And &HFF00)
            Next Indx

            ' Compute And Save Check Sum

            ChckSum = 0
            ' The checksum adds the low and high byte of each register from offset 2 through 127,
            ' skipping the mark and the checksum slot. Each register contributes at most 255 + 255
            ' = 510, so for 16-bit register values the 126 registers total at most 64260, which
            ' still fits in the UShort sum.
            For Indx = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(CPtr + Indx) And &HFFS) + (MBWrRegBuf(CPtr + Indx) >> 8)
            Next Indx
            ' Slot 5 of ChckSumBuf belongs to the digital IO block, while the sounder blocks use
            ' slots 6 and 7.
            ChckSumBuf(5) = ChckSum

            CmdID = 1

            InitGetCnfgIOPrm = CmdID

            '   ****************************************************************************
            '    Exception Handler       
            '   ****************************************************************************

            ' Program Exceptions

        Catch Ex As Exception

            If False Then
                MsgBox("InitGetCnfgIOPrm() : --->" + Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception, including an index outside one of the arrays, reaches the caller only
            ' as 0. Registers written before the failure keep their new values.
            InitGetCnfgIOPrm = 0

        End Try

    End Function

    ''' <summary>
    ''' Decodes the register image of sounders 0 and 1 at MBRdRegBuf(640) to (767) into
    ''' CnfgSnd01Prm, reversing what InitGetCnfgSnd01Prm encodes.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte

        ' Description: Initialize And Set Backplane Sounder Configuration Parameters

        ' Routine Name:             InitSetCnfgSnd01Prm()                   
        ' Routine Short Name:       InitSetCnfgSnd01Prm

        '   ****************************************************************************
        '    Subroutine Specific Declarations        
        '   ****************************************************************************

        ' Local Variable Declarations
        ' ---------------------------
        ' Local Name                Type                    Description

        Dim Indx As Integer                             ' Pointer Array Index 
        Dim CPtr As Integer

        ' Returns 1 only after every field is decoded. A 0 means the mark was wrong or an
        ' exception stopped the copy part way.
        Dim CmdID As Byte                               ' Operation Return Values (If Nonzero Call Failed)

        Try

            CmdID = 0
            ' The sounder 0 and 1 block spans registers 640 to 767.
            CPtr = 640

            ' Save Committed Config Parameters
            ' --------------------------------

            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(CPtr + 0)
            ' The mark and checksum fields are overwritten before the mark is tested. After a
            ' failed check CnfgSnd01Prm therefore holds the bad mark, which later makes
            ' InitGetCnfgSnd01Prm decline to encode.
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(CPtr + 1)

            ' Ensure Valid Block Initialized (This Routine Must Be Called Before Initializing 
            ' Device With Config.)

            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then

                ' On a bad mark all sounder fields other than the mark and checksum keep their
                ' earlier values.
                InitSetCnfgSnd01Prm = CmdID
                Exit Function

            End If

            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(CPtr + 2)
            ' Reinterprets the 16-bit register as signed by flipping bit 15 and then subtracting
            ' &H8000. This maps &H0005 to 5 and &HFFFE to &H7FFE - &H8000 = -2, giving a value in
            ' -32768 to 32767 that CShort accepts without overflow.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(CPtr + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(CPtr + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(CPtr + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(CPtr + 6) Xor &H8000) - &H8000)

            ' The 32-entry table at offsets 7 to 38 is decoded with the same sign rule.
            For Indx = 0 To 31

                CnfgSnd01Prm.Snd0Table(Indx) = CShort((MBRdRegBuf(CPtr + 7 + Indx) Xor &H8000) - &H8000)

            Next Indx

            For Indx = 0 To 7

                ' Each register carries two characters, low byte first. Register &H4241 yields
                ' byte &H41 at index 2*Indx and &H42 at index 2*Indx+1, so 8 registers fill 16
                ' name bytes.
                CnfgSnd01Prm.Snd0NameStr(2 * Indx) = MBRdRegBuf(CPtr + 39 + Indx) And &HFF
                CnfgSnd01Prm.Snd0NameStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 39 + Indx) >> 8) And &HFFS)

            Next Indx

            ' The alarm text blocks are 9 registers each, giving 18 bytes each, at offsets 47 to
            ' 55 and 56 to 64.
            For Indx = 0 To 8

                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 47 + Indx) And &HFF
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 47 + Indx) >> 8) And &HFFS)

            Next Indx

            For Indx = 0 To 8

                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 56 + Indx) And &HFF
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 56 + Indx) >> 8) And &HFFS)

            Next Indx

            ' Sounder 1 repeats sounder 0's layout shifted by 63 registers: the type parameter at
            ' 65, four limits at 66 to 69, the table at 70 to 101, and strings from 102.
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(CPtr + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(CPtr + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(CPtr + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(CPtr + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(CPtr + 69) Xor &H8000) - &H8000)

            For Indx = 0 To 31

                CnfgSnd01Prm.Snd1Table(Indx) = CShort((MBRdRegBuf(CPtr + 70 + Indx) Xor &H8000) - &H8000)

            Next Indx

            For Indx = 0 To 7

                CnfgSnd01Prm.Snd1NameStr(2 * Indx) = MBRdRegBuf(CPtr + 102 + Indx) And &HFF
                CnfgSnd01Prm.Snd1NameStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 102 + Indx) >> 8) And &HFFS)

            Next Indx

            For Indx = 0 To 8

                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 110 + Indx) And &HFF
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 110 + Indx) >> 8) And &HFFS)

            Next Indx

            For Indx = 0 To 8

                ' The last string ends at offset 127, the final register of the block.
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 119 + Indx) And &HFF
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 119 + Indx) >> 8) And &HFFS)

            Next Indx

            CmdID = 1

            InitSetCnfgSnd01Prm = CmdID

            '   ****************************************************************************
            '    Exception Handler       
            '   ****************************************************************************

            ' Program Exceptions

        Catch Ex As Exception

            If False Then
                MsgBox("InitSetCnfgSnd01Prm() : ---> " + Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' A failure returns 0, but fields assigned before the exception keep their new values,
            ' so CnfgSnd01Prm may be partly old and partly new.
            InitSetCnfgSnd01Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Encodes CnfgSnd01Prm into MBWrRegBuf(640) to (767) using the same offsets that
    ''' InitSetCnfgSnd01Prm reads, then records a checksum of the encoded block.
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        ' Description: Initialize And Get Backplane Sounder Configuration Parameters

        ' Routine Name:            InitGetCnfgSnd01Prm()                  
        ' Routine Short Name:       InitGetCnfgSnd01Prm

        '   ****************************************************************************
        '    Subroutine Specific Declarations        
        '   ****************************************************************************

        ' Local Variable Declarations
        ' ---------------------------
        ' Local Name                Type                    Description

        Dim ChckSum As UShort                           ' Block Check Sum
        Dim Indx As Integer                             ' Pointer Array Index 
        Dim CPtr As Integer

        Dim CmdID As Byte                               ' Operation Return Values (If Nonzero Call Failed)

        Try

            CmdID = 0
            CPtr = 640

            '       Initialize Committed Config Parameters
            '       --------------------------------------

            ' Determine Valid Config Block

            MBWrRegBuf(CPtr + 0) = CnfgSnd01Prm.BlockInitMark
            ' Offset 1 is written as 0 rather than with BlockChckSum, and the fresh sum goes to
            ' ChckSumBuf(6).
            MBWrRegBuf(CPtr + 1) = 0

            ' Ensure Valid Block Initialized (This Routine Must Be Called Before Reading Device
            ' Config. Eg D9006A_MB_LdCmd_SetCnfgInDIO_SndDtaInBlk, Which Writes Into MBRdRegBase
            ' Array, Has Been Called (Generally During Application Startup) And Returned No Error

            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then

                ' The mark tested here is the one stored in CnfgSnd01Prm, as InitSetCnfgSnd01Prm
                ' sets it. If it is not &HAAAA, offsets 2 to 127 and ChckSumBuf(6) keep their old
                ' contents.
                InitGetCnfgSnd01Prm = CmdID
                Exit Function

            End If

            MBWrRegBuf(CPtr + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Masking with &HFFFF turns the signed limit into its two's-complement bit pattern
            ' before conversion, so -2 becomes 65534 (&HFFFE), which CUShort accepts. Converting
            ' -2 directly would overflow. This step is the inverse of the sign step in
            ' InitSetCnfgSnd01Prm.
            MBWrRegBuf(CPtr + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(CPtr + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)

            For Indx = 0 To 31
                MBWrRegBuf(CPtr + 7 + Indx) = CUShort(CnfgSnd01Prm.Snd0Table(Indx) And &HFFFF)
            Next Indx

            For Indx = 0 To 7
                ' The odd-index byte is shifted into the high half first, and the even-index byte
                ' is then added into the empty low half, so the addition acts as a bitwise OR.
                ' Bytes &H41 and &H42 at indices 0 and 1 give &H4241.
                MBWrRegBuf(CPtr + 39 + Indx) = (CUShort(CnfgSnd01Prm.Snd0NameStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 39 + Indx) = MBWrRegBuf(CPtr + 39 + Indx) + CnfgSnd01Prm.Snd0NameStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 47 + Indx) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 47 + Indx) = MBWrRegBuf(CPtr + 47 + Indx) + CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 56 + Indx) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 56 + Indx) = MBWrRegBuf(CPtr + 56 + Indx) + CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx)
            Next Indx

            ' Sounder 1 starts at offset 65, mirroring the decode layout.
            MBWrRegBuf(CPtr + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(CPtr + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(CPtr + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)

            For Indx = 0 To 31
                MBWrRegBuf(CPtr + 70 + Indx) = CUShort(CnfgSnd01Prm.Snd1Table(Indx) And &HFFFF)
            Next Indx

            For Indx = 0 To 7
                MBWrRegBuf(CPtr + 102 + Indx) = (CUShort(CnfgSnd01Prm.Snd1NameStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 102 + Indx) = MBWrRegBuf(CPtr + 102 + Indx) + CnfgSnd01Prm.Snd1NameStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 110 + Indx) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 110 + Indx) = MBWrRegBuf(CPtr + 110 + Indx) + CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 119 + Indx) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 119 + Indx) = MBWrRegBuf(CPtr + 119 + Indx) + CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx)
            Next Indx

            ' Compute And Save Check Sum

            ChckSum = 0

            ' This is the same byte-sum as the digital IO block, over offsets 2 to 127. Here every
            ' one of those registers was just written, so the sum depends only on CnfgSnd01Prm.
            For Indx = 2 To 127

                ChckSum = ChckSum + (MBWrRegBuf(CPtr + Indx) And &HFFS) + (MBWrRegBuf(CPtr + Indx) >> 8)

            Next Indx

            ' Slot 6 of ChckSumBuf holds the sum for the sounder 0 and 1 block.
            ChckSumBuf(6) = ChckSum

            CmdID = 1

            InitGetCnfgSnd01Prm = CmdID

            '   ****************************************************************************
            '    Exception Handler       
            '   ****************************************************************************

            ' Program Exceptions

        Catch Ex As Exception

            If False Then
                MsgBox("InitGetCnfgSnd01Prm() : ---> " + Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An exception leaves MBWrRegBuf partly rewritten and ChckSumBuf(6) not updated.
            InitGetCnfgSnd01Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Performs the same decode as InitSetCnfgSnd01Prm for sounders 2 and 3. It reads
    ''' MBRdRegBuf(768) to (895) into CnfgSnd23Prm with identical offsets inside the block.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte

        ' Description: Initialize And Set Backplane Sounder Configuration Parameters

        ' Routine Name:             InitSetCnfgSnd23Prm()                   
        ' Routine Short Name:       InitSetCnfgSnd23Prm

        '   ****************************************************************************
        '    Subroutine Specific Declarations        
        '   ****************************************************************************

        ' Local Variable Declarations
        ' ---------------------------
        ' Local Name                Type                    Description

        Dim Indx As Integer                             ' Pointer Array Index 
        Dim CPtr As Integer

        Dim CmdID As Byte                               ' Operation Return Values (If Nonzero Call Failed)

        Try

            CmdID = 0
            ' 768 is 640 + 128, the block directly after sounders 0 and 1.
            CPtr = 768

            ' Save Committed Config Parameters
            ' --------------------------------

            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(CPtr + 0)
            ' The mark and checksum are stored before validation, so a bad mark here also stops
            ' InitGetCnfgSnd23Prm from encoding later.
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(CPtr + 1)

            ' Ensure Valid Block Initialized (This Routine Must Be Called Before Initializing 
            ' Device With Config.)

            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then

                InitSetCnfgSnd23Prm = CmdID
                Exit Function

            End If

            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(CPtr + 2)
            ' The same sign step applies, so register &H8000 decodes to 0 - &H8000 = -32768, the
            ' most negative limit.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(CPtr + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(CPtr + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(CPtr + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(CPtr + 6) Xor &H8000) - &H8000)

            For Indx = 0 To 31
                ' Table values at offsets 7 to 38 use the same signed decoding.
                CnfgSnd23Prm.Snd2Table(Indx) = CShort((MBRdRegBuf(CPtr + 7 + Indx) Xor &H8000) - &H8000)
            Next Indx

            For Indx = 0 To 7
                ' The low byte goes into the even index and the high byte into the following odd
                ' index.
                CnfgSnd23Prm.Snd2NameStr(2 * Indx) = MBRdRegBuf(CPtr + 39 + Indx) And &HFF
                CnfgSnd23Prm.Snd2NameStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 39 + Indx) >> 8) And &HFFS)
            Next Indx

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 47 + Indx) And &HFF
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 47 + Indx) >> 8) And &HFFS)
            Next Indx

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 56 + Indx) And &HFF
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 56 + Indx) >> 8) And &HFFS)

            Next Indx

            ' Sounder 3 fields start at offset 65 within the block, which is register 833 overall.
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(CPtr + 65)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(CPtr + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(CPtr + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(CPtr + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(CPtr + 69) Xor &H8000) - &H8000)

            For Indx = 0 To 31
                CnfgSnd23Prm.Snd3Table(Indx) = CShort((MBRdRegBuf(CPtr + 70 + Indx) Xor &H8000) - &H8000)
            Next Indx

            For Indx = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * Indx) = MBRdRegBuf(CPtr + 102 + Indx) And &HFF
                CnfgSnd23Prm.Snd3NameStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 102 + Indx) >> 8) And &HFFS)
            Next Indx

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 110 + Indx) And &HFF
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 110 + Indx) >> 8) And &HFFS)
            Next Indx

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx) = MBRdRegBuf(CPtr + 119 + Indx) And &HFF
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx + 1) = ((MBRdRegBuf(CPtr + 119 + Indx) >> 8) And &HFFS)
            Next Indx

            CmdID = 1

            InitSetCnfgSnd23Prm = CmdID

            '   ****************************************************************************
            '    Exception Handler       
            '   ****************************************************************************

            ' Program Exceptions

        Catch Ex As Exception

            If False Then
                MsgBox("InitSetCnfgSnd23Prm() : ---> " + Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception returns 0, possibly after some CnfgSnd23Prm fields have already been
            ' replaced.
            InitSetCnfgSnd23Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Encodes CnfgSnd23Prm into MBWrRegBuf(768) to (895), reversing InitSetCnfgSnd23Prm, and
    ''' stores the block's byte-sum in ChckSumBuf(7).
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte

        ' Description: Initialize And Get Backplane Sounder Configuration Parameters

        ' Routine Name:             InitGetCnfgSnd23Prm()                   
        ' Routine Short Name:       InitGetCnfgSnd23Prm

        '   ****************************************************************************
        '    Subroutine Specific Declarations        
        '   ****************************************************************************

        ' Local Variable Declarations
        ' ---------------------------
        ' Local Name                Type                    Description

        Dim ChckSum As UShort                           ' Block Check Sum
        Dim Indx As Integer                             ' Pointer Array Index 
        Dim CPtr As Integer

        Dim CmdID As Byte                               ' Operation Return Values (If Nonzero Call Failed)

        Try

            CmdID = 0
            CPtr = 768

            '       Initialize Committed Config Parameters
            '       --------------------------------------

            ' Determine Valid Config Block

            MBWrRegBuf(CPtr + 0) = CnfgSnd23Prm.BlockInitMark
            ' As in the other encoders, the checksum slot is cleared and the mark copied before
            ' the mark is checked.
            MBWrRegBuf(CPtr + 1) = 0

            ' Ensure Valid Block Initialized (This Routine Must Be Called Before Reading Device
            ' Config. Eg D9006A_MB_LdCmd_SetCnfgInDIO_SndDtaInBlk, Which Writes Into MBRdRegBase
            ' Array, Has Been Called (Generally During Application Startup) And Returned No Error

            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then

                InitGetCnfgSnd23Prm = CmdID
                Exit Function

            End If

            MBWrRegBuf(CPtr + 2) = CnfgSnd23Prm.Snd2TypParam
            ' The &HFFFF mask turns a negative limit into its 16-bit pattern, so -32768 becomes
            ' &H8000 and CUShort does not overflow.
            MBWrRegBuf(CPtr + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(CPtr + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)

            For Indx = 0 To 31
                MBWrRegBuf(CPtr + 7 + Indx) = CUShort(CnfgSnd23Prm.Snd2Table(Indx) And &HFFFF)
            Next Indx

            For Indx = 0 To 7
                ' Two string bytes go into each register, with the odd index in the high half. A
                ' zero byte at the odd index leaves just the even byte, so &H00 and &H41 give
                ' &H0041.
                MBWrRegBuf(CPtr + 39 + Indx) = (CUShort(CnfgSnd23Prm.Snd2NameStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 39 + Indx) = MBWrRegBuf(CPtr + 39 + Indx) + CnfgSnd23Prm.Snd2NameStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 47 + Indx) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 47 + Indx) = MBWrRegBuf(CPtr + 47 + Indx) + CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 56 + Indx) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 56 + Indx) = MBWrRegBuf(CPtr + 56 + Indx) + CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx)
            Next Indx

            ' Sounder 3 follows at offset 65, matching the decode side.
            MBWrRegBuf(CPtr + 65) = CnfgSnd23Prm.Snd3TypParam
            MBWrRegBuf(CPtr + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(CPtr + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(CPtr + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)

            For Indx = 0 To 31
                MBWrRegBuf(CPtr + 70 + Indx) = CUShort(CnfgSnd23Prm.Snd3Table(Indx) And &HFFFF)
            Next Indx

            For Indx = 0 To 7
                MBWrRegBuf(CPtr + 102 + Indx) = (CUShort(CnfgSnd23Prm.Snd3NameStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 102 + Indx) = MBWrRegBuf(CPtr + 102 + Indx) + CnfgSnd23Prm.Snd3NameStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 110 + Indx) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 110 + Indx) = MBWrRegBuf(CPtr + 110 + Indx) + CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx)
            Next Indx

            For Indx = 0 To 8
                MBWrRegBuf(CPtr + 119 + Indx) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00US
                MBWrRegBuf(CPtr + 119 + Indx) = MBWrRegBuf(CPtr + 119 + Indx) + CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx)
            Next Indx

            ' Compute And Save Check Sum

            ChckSum = 0

            ' Every register from offset 2 to 127 was just rewritten, so the sum reflects
            ' CnfgSnd23Prm alone. For 16-bit registers it reaches at most 126 * 510 = 64260.
            For Indx = 2 To 127

                ChckSum = ChckSum + (MBWrRegBuf(CPtr + Indx) And &HFFS) + (MBWrRegBuf(CPtr + Indx) >> 8)

            Next Indx

            ' ChckSumBuf(7) is the slot for sounders 2 and 3.
            ChckSumBuf(7) = ChckSum

            CmdID = 1

            InitGetCnfgSnd23Prm = CmdID

            '   ****************************************************************************
            '    Exception Handler       
            '   ****************************************************************************

            ' Program Exceptions

        Catch Ex As Exception

            If False Then
                MsgBox("InitGetCnfgSnd23Prm() : ---> " + Ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception returns 0, and ChckSumBuf(7) keeps its previous value.
            InitGetCnfgSnd23Prm = 0

        End Try

    End Function

End Class
End Namespace
