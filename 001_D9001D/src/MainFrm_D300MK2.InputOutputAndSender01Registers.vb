' Copies configuration blocks between the Modbus register buffers and the configuration structures
' held by the form. The InitSet functions read one block from MBRdRegBuf into a structure. The
' InitGet functions pack a structure into MBWrRegBuf and store a byte checksum of the packed block
' in ChckSumBuf. Each block is processed only when its init mark equals &HAAAA. Text fields are
' packed two characters per 16-bit register with the even-index character in the low byte, and
' signed limits pass through registers as two's complement. Every function returns 1 on success
' and 0 when the mark is absent or an exception is caught.
Imports System.IO.Ports
Imports System.Reflection
Imports DK = Renletec.Tools.DK_SharedMethods
Imports DK_SoundLib = DK_MultiControls.DK_CoreMem.DK_SoundLib
Imports MLIService_SrlNwk.MLIService_SrlNwk
Imports MLIServiceWrp


Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from the I/O configuration block by InitSetCnfgIOPrm and packed back by
    ''' InitGetCnfgIOPrm.
    ''' </summary>
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    ''' <summary>
    ''' Holds two channels, 0 and 1, read from the same register block; channel 1's registers sit
    ''' cLSND1ADDR above channel 0's.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Holds channels 2 and 3 with the same register layout as CnfgSnd01Prm, but at the
    ''' CONFIG_LEVEL_SND2 block offset.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

    ''' <summary>
    ''' Packs CnfgExtrPrm into the write buffer at the extra-parameter block offset, then sums the
    ''' block's bytes into ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte

        Dim ModBsAddr As Integer
        Dim WrBuf As UInt16
        Dim WrIdx As Integer

        Try
            ' Start from failure so that the early return on a missing mark and the exception path
            ' both report 0.
            InitGetCnfgExtrPrm = 0

            'For MODBUS >>>>
            ModBsAddr = MBSvOffst.EXTR_CONFIG_PRM_OFFST

            ' The mark and a zeroed checksum register are written even when the block turns out to
            ' be uninitialised, so the receiver can see that state.
            MBWrRegBuf(ModBsAddr + cINITMARK) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(ModBsAddr + cCHCKSUM) = 0

            ' Any mark other than &HAAAA leaves the rest of the block in the write buffer as it
            ' was and returns 0.
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Return InitGetCnfgExtrPrm

            'Input registers >>>>
            For WrIdx = 0 To MAX_IREL_NR - 1

                ' Each 32-bit value takes two registers, high word first. For example, &H00012345
                ' becomes &H0001 at the even slot and &H2345 at the odd slot.
                MBWrRegBuf(ModBsAddr + cIREL + WrIdx * 2 + 0) = (CnfgExtrPrm.DRegParam(WrIdx) >> 16) And &HFFFF
                MBWrRegBuf(ModBsAddr + cIREL + WrIdx * 2 + 1) = (CnfgExtrPrm.DRegParam(WrIdx) >> 00) And &HFFFF

            Next WrIdx

            'Status registers >>>>
            For WrIdx = 0 To MAX_SREL_NR - 1

                ' Status values are one register each, so this range starts at cSREL with no
                ' doubling of the index.
                MBWrRegBuf(ModBsAddr + cSREL + WrIdx) = CnfgExtrPrm.SRegParam(WrIdx)

            Next WrIdx

            'EMail Address:
            For WrIdx = 0 To 9

                ' Builds one register from two characters. The even-index character goes into the
                ' low byte, and the next character is shifted into the high byte and added, which
                ' cannot carry because the low byte is already masked.
                MBWrRegBuf(ModBsAddr + cEMAIL2A + WrIdx) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * WrIdx)) And &HFF
                WrBuf = CUShort(CnfgExtrPrm.EMailAddress2a((2 * WrIdx) + 1)) << 8
                MBWrRegBuf(ModBsAddr + cEMAIL2A + WrIdx) += WrBuf And &HFF00
                ' The "b" array is read from index 1. Its index 0 is stored in the high byte of
                ' the eleventh "a" register below, so the two arrays form one continuous character
                ' sequence.
                MBWrRegBuf(ModBsAddr + cEMAIL2B + WrIdx) = CUShort(CnfgExtrPrm.EMailAddress2b((2 * WrIdx) + 1)) And &HFF
                WrBuf = CUShort(CnfgExtrPrm.EMailAddress2b((2 * WrIdx) + 2)) << 8
                MBWrRegBuf(ModBsAddr + cEMAIL2B + WrIdx) += WrBuf And &HFF00

                MBWrRegBuf(ModBsAddr + cEMAIL3A + WrIdx) = CUShort(CnfgExtrPrm.EMailAddress3a(2 * WrIdx)) And &HFF
                WrBuf = CUShort(CnfgExtrPrm.EMailAddress3a((2 * WrIdx) + 1)) << 8
                MBWrRegBuf(ModBsAddr + cEMAIL3A + WrIdx) += WrBuf And &HFF00
                MBWrRegBuf(ModBsAddr + cEMAIL3B + WrIdx) = CUShort(CnfgExtrPrm.EMailAddress3b((2 * WrIdx) + 1)) And &HFF
                WrBuf = CUShort(CnfgExtrPrm.EMailAddress3b((2 * WrIdx) + 2)) << 8
                MBWrRegBuf(ModBsAddr + cEMAIL3B + WrIdx) += WrBuf And &HFF00

            Next WrIdx

            'EMail address
            MBWrRegBuf(ModBsAddr + cEMAIL2A + 10) = CUShort(CnfgExtrPrm.EMailAddress2a(20)) And &HFF
            ' Register ten of each "a" range holds character 20 of the "a" array in its low byte
            ' and character 0 of the "b" array in its high byte. This completes the 42-character
            ' sequence spread over eleven "a" registers and ten "b" registers.
            WrBuf = CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8
            MBWrRegBuf(ModBsAddr + cEMAIL2A + 10) += WrBuf And &HFF00

            MBWrRegBuf(ModBsAddr + cEMAIL3A + 10) = CUShort(CnfgExtrPrm.EMailAddress3a(20)) And &HFF
            WrBuf = CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8
            MBWrRegBuf(ModBsAddr + cEMAIL3A + 10) += WrBuf And &HFF00

            'Bit registers >>>>
            For WrIdx = 0 To MAX_BITR_NR - 1

                ' Bit parameters are copied one register per entry with no packing.
                MBWrRegBuf(ModBsAddr + cBITPAR + WrIdx) = CnfgExtrPrm.BitParam(WrIdx)

            Next WrIdx

            'Wifi communication module:
            For WrIdx = 0 To 7

                ' The SSID uses block-relative registers 2 to 9, which is 16 characters in eight
                ' registers, packed low byte first like the e-mail text.
                MBWrRegBuf(ModBsAddr + 2 + WrIdx) = CUShort(CnfgExtrPrm.WifiSSID(2 * WrIdx)) And &HFF
                WrBuf = CUShort(CnfgExtrPrm.WifiSSID((2 * WrIdx) + 1)) << 8
                MBWrRegBuf(ModBsAddr + 2 + WrIdx) += WrBuf And &HFF00

                ' The password follows the SSID at block-relative registers 10 to 17, which is
                ' also 16 characters.
                MBWrRegBuf(ModBsAddr + 8 + 2 + WrIdx) = CUShort(CnfgExtrPrm.WifiPassword(2 * WrIdx)) And &HFF
                WrBuf = CUShort(CnfgExtrPrm.WifiPassword((2 * WrIdx) + 1)) << 8
                MBWrRegBuf(ModBsAddr + 8 + 2 + WrIdx) += WrBuf And &HFF00

            Next WrIdx

            'Calcul check sum:
            WrBuf = 0
            ' Sums both bytes of every register from block-relative index 2 through 127, leaving
            ' out registers 0 and 1. The maximum is 126 × 2 × 255 = 64260, so the UInt16 sum
            ' cannot overflow.
            For WrIdx = 2 To 127
                ' Low byte, then high byte. For example, register &H4142 adds &H42 + &H41 = &H83
                ' to the sum.
                WrBuf += MBWrRegBuf(ModBsAddr + WrIdx) And &HFF
                WrBuf += MBWrRegBuf(ModBsAddr + WrIdx) >> 8
            Next WrIdx

            ' The checksum goes only to ChckSumBuf slot 4. The block's own checksum register keeps
            ' the 0 written above.
            ChckSumBuf(4) = WrBuf
            '<<<< For MODBUS

            InitGetCnfgExtrPrm = 1

        Catch ex As Exception

            ' The message box appears only in debug builds. Otherwise the exception is swallowed
            ' and the caller sees only the 0 result.
            If bDEBUG Then MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            InitGetCnfgExtrPrm = 0

        End Try

    End Function

    ''' <summary>
    ''' Unpacks the I/O configuration block from the read buffer into CnfgIOPrm. It is the reverse
    ''' of InitGetCnfgIOPrm and uses the same register offsets and byte order.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte

        Dim ModBsAddr As Integer
        Dim RdIdx As Integer

        Try
            InitSetCnfgIOPrm = 0

            'For MODBUS >>>>
            ModBsAddr = MBSvOffst.CONFIG_IO_PRM_OFFST

            ' The mark and the stored checksum are copied first. The checksum is kept in the
            ' structure but not compared against the data here.
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(ModBsAddr + cINITMARK)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(ModBsAddr + cCHCKSUM)

            ' An uninitialised block updates only the mark and checksum fields. All other fields
            ' of CnfgIOPrm keep their previous values, and the function returns 0.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Return InitSetCnfgIOPrm

            'Input digitals:
            For RdIdx = 0 To MAX_IDIG_NR - 1
                CnfgIOPrm.DigINParam(RdIdx) = MBRdRegBuf(ModBsAddr + (RdIdx + cDIGINP))
            Next RdIdx
            'Output digitals:
            For RdIdx = 0 To MAX_ODIG_NR - 1
                CnfgIOPrm.DigOUTParam(RdIdx) = MBRdRegBuf(ModBsAddr + (RdIdx + cDIGOUT))
            Next RdIdx
            'LED:
            For RdIdx = 0 To 7
                CnfgIOPrm.LEDParam(RdIdx) = MBRdRegBuf(ModBsAddr + (RdIdx + cLED))
            Next RdIdx

            For RdIdx = 0 To 9
                ' Splits each register into two characters. The low byte goes to the even index
                ' and the high byte to the odd index, so register &H4241 gives &H41 then &H42.
                CnfgIOPrm.EMailAddress1a(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cEMAIL1A + RdIdx) And &HFF
                CnfgIOPrm.EMailAddress1a((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cEMAIL1A + RdIdx) >> 8) And &HFF
                ' The "b" array is filled from index 1 upward. Its index 0 comes from the high
                ' byte of register ten of the "a" range, as read below.
                CnfgIOPrm.EMailAddress1b((2 * RdIdx) + 1) = MBRdRegBuf(ModBsAddr + cEMAIL1B + RdIdx) And &HFF
                CnfgIOPrm.EMailAddress1b((2 * RdIdx) + 2) = (MBRdRegBuf(ModBsAddr + cEMAIL1B + RdIdx) >> 8) And &HFF
            Next RdIdx
            ' Register ten of the "a" range carries the last "a" character in its low byte and the
            ' first "b" character in its high byte, matching how InitGetCnfgIOPrm packs it.
            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(ModBsAddr + cEMAIL1A + 10) And &HFF
            CnfgIOPrm.EMailAddress1b(0) = (MBRdRegBuf(ModBsAddr + cEMAIL1A + 10) >> 8) And &HFF

            'APN extension:
            For RdIdx = 0 To 7
                ' Eight registers yield 16 APN extension characters, indices 0 to 15.
                CnfgIOPrm.APNNameExtn(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cAPNNAME + RdIdx) And &HFF
                CnfgIOPrm.APNNameExtn((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cAPNNAME + RdIdx) >> 8) And &HFF
            Next RdIdx
            '<<<< For MODBUS

            InitSetCnfgIOPrm = 1

        Catch ex As Exception

            If bDEBUG Then MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            InitSetCnfgIOPrm = 0

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgIOPrm into the write buffer at the I/O block offset and records the block's byte
    ''' checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte

        Dim ModBsAddr As Integer
        Dim WrIdx As Integer
        Dim WrBuf As UInt16

        Try
            InitGetCnfgIOPrm = 0

            'For MODBUS >>>>
            ModBsAddr = MBSvOffst.CONFIG_IO_PRM_OFFST

            ' As with the other blocks, the mark is written and the checksum register cleared
            ' before the mark is tested.
            MBWrRegBuf(ModBsAddr + cINITMARK) = CnfgIOPrm.BlockInitMark
            MBWrRegBuf(ModBsAddr + cCHCKSUM) = 0

            ' A missing &HAAAA mark stops packing and returns 0, and ChckSumBuf(5) is not updated.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Return InitGetCnfgIOPrm

            'Input digitals:
            For WrIdx = 0 To MAX_IDIG_NR - 1
                MBWrRegBuf(ModBsAddr + (WrIdx + cDIGINP)) = CnfgIOPrm.DigINParam(WrIdx)
            Next WrIdx
            'Output digitals:
            For WrIdx = 0 To MAX_ODIG_NR - 1
                MBWrRegBuf(ModBsAddr + (WrIdx + cDIGOUT)) = CnfgIOPrm.DigOUTParam(WrIdx)
            Next WrIdx
            'LED:
            For WrIdx = 0 To 7
                MBWrRegBuf(ModBsAddr + (WrIdx + cLED)) = CnfgIOPrm.LEDParam(WrIdx)
            Next WrIdx

            'EMail Address:
            For WrIdx = 0 To 9

                ' Same packing as the reader expects: the even-index character in the low byte and
                ' the following character shifted into the high byte.
                MBWrRegBuf(ModBsAddr + cEMAIL1A + WrIdx) = CUShort(CnfgIOPrm.EMailAddress1a(2 * WrIdx)) And &HFF
                WrBuf = CUShort(CnfgIOPrm.EMailAddress1a((2 * WrIdx) + 1)) << 8
                MBWrRegBuf(ModBsAddr + cEMAIL1A + WrIdx) += WrBuf And &HFF00
                MBWrRegBuf(ModBsAddr + cEMAIL1B + WrIdx) = CUShort(CnfgIOPrm.EMailAddress1b((2 * WrIdx) + 1)) And &HFF
                WrBuf = CUShort(CnfgIOPrm.EMailAddress1b((2 * WrIdx) + 2)) << 8
                MBWrRegBuf(ModBsAddr + cEMAIL1B + WrIdx) += WrBuf And &HFF00

            Next WrIdx

            ' The eleventh "a" register joins character 20 of the "a" address with character 0 of
            ' the "b" address. InitSetCnfgIOPrm splits it back the same way.
            MBWrRegBuf(ModBsAddr + cEMAIL1A + 10) = CUShort(CnfgIOPrm.EMailAddress1a(20)) And &HFF
            WrBuf = CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8
            MBWrRegBuf(ModBsAddr + cEMAIL1A + 10) += WrBuf And &HFF00

            'APN extension:
            For WrIdx = 0 To 7

                ' Sixteen APN characters are packed into eight registers, two per register, low
                ' byte first.
                MBWrRegBuf(ModBsAddr + cAPNNAME + WrIdx) = CUShort(CnfgIOPrm.APNNameExtn(2 * WrIdx)) And &HFF
                WrBuf = CUShort(CnfgIOPrm.APNNameExtn((2 * WrIdx) + 1)) << 8
                MBWrRegBuf(ModBsAddr + cAPNNAME + WrIdx) += WrBuf And &HFF00

            Next WrIdx

            'Calcul check sum:
            WrBuf = 0
            ' Same byte sum over block-relative registers 2 to 127 as the other blocks. It
            ' includes any registers this function did not write, using whatever the write buffer
            ' already held there.
            For WrIdx = 2 To 127
                WrBuf += MBWrRegBuf(ModBsAddr + WrIdx) And &HFF
                WrBuf += MBWrRegBuf(ModBsAddr + WrIdx) >> 8
            Next WrIdx

            ' Slot 5 of ChckSumBuf belongs to the I/O block.
            ChckSumBuf(5) = WrBuf
            '<<<< For MODBUS

            InitGetCnfgIOPrm = 1

        Catch ex As Exception

            If bDEBUG Then MsgBox("InitGetCnfgIOPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            InitGetCnfgIOPrm = 0

        End Try

    End Function

    ''' <summary>
    ''' Reads the level-sensor configuration for channels 0 and 1 from one register block into
    ''' CnfgSnd01Prm. Channel 1 uses the same field offsets shifted by cLSND1ADDR.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte

        Dim ModBsAddr As Integer
        Dim RdIdx As Integer

        Try
            InitSetCnfgSnd01Prm = 0

            'For MODBUS >>>>
            ModBsAddr = MBSvOffst.CONFIG_LEVEL_SND0_PRM_OFFST

            ' The mark and checksum are taken before the mark test, so they are updated even when
            ' the rest of the block is skipped.
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(ModBsAddr + cINITMARK)
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(ModBsAddr + cCHCKSUM)

            ' Without the &HAAAA mark, neither channel's parameters are touched, and the function
            ' returns 0.
            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then Return InitSetCnfgSnd01Prm

            'General parameters:
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(ModBsAddr + cLSND0TYPE)
            ' Converts the unsigned register to a signed value. XOR with &H8000 followed by
            ' subtracting &H8000 maps &HFFFE to 32766 − 32768 = −2, and maps &H0005 to 32773 −
            ' 32768 = 5.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0LWA) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0LWW) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0HIA) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0HIW) Xor &H8000) - &H8000)
            'Table content:
            For RdIdx = 0 To 31
                ' The table has 32 signed entries, indices 0 to 31, in consecutive registers from
                ' cLSND0TBL.
                CnfgSnd01Prm.Snd0Table(RdIdx) = CShort((MBRdRegBuf(ModBsAddr + (cLSND0TBL + RdIdx)) Xor &H8000) - &H8000)
            Next RdIdx

            'Channel name:
            For RdIdx = 0 To 7
                ' Eight registers give a 16-character channel name, low byte to the even index.
                CnfgSnd01Prm.Snd0NameStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cLSND0NAME + RdIdx) And &HFF
                CnfgSnd01Prm.Snd0NameStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cLSND0NAME + RdIdx) >> 8) And &HFF
            Next RdIdx
            'Low threshold alarm message:
            For RdIdx = 0 To 8
                ' The alarm texts use nine registers, giving 18 characters each.
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cLSND0LWN + RdIdx) And &HFF
                CnfgSnd01Prm.Snd0LowAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cLSND0LWN + RdIdx) >> 8) And &HFF
            Next RdIdx
            'High threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cLSND0HIN + RdIdx) And &HFF
                CnfgSnd01Prm.Snd0HighAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cLSND0HIN + RdIdx) >> 8) And &HFF
            Next RdIdx

            'General parameters:
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(ModBsAddr + (cLSND0TYPE + cLSND1ADDR))
            ' Channel 1 reads the same fields at the channel 0 offsets plus cLSND1ADDR, with the
            ' same signed conversion.
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0LWA + cLSND1ADDR)) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0LWW + cLSND1ADDR)) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0HIA + cLSND1ADDR)) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0HIW + cLSND1ADDR)) Xor &H8000) - &H8000)
            'Table content:
            For RdIdx = 0 To 31
                CnfgSnd01Prm.Snd1Table(RdIdx) = CShort((MBRdRegBuf(ModBsAddr + ((cLSND0TBL + cLSND1ADDR) + RdIdx)) Xor &H8000) - &H8000)
            Next RdIdx

            'Channel name:
            For RdIdx = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + (cLSND0NAME + cLSND1ADDR) + RdIdx) And &HFF
                CnfgSnd01Prm.Snd1NameStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + (cLSND0NAME + cLSND1ADDR) + RdIdx) >> 8) And &HFF
            Next RdIdx
            'Low threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + (cLSND0LWN + cLSND1ADDR) + RdIdx) And &HFF
                CnfgSnd01Prm.Snd1LowAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + (cLSND0LWN + cLSND1ADDR) + RdIdx) >> 8) And &HFF
            Next RdIdx
            'High threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + (cLSND0HIN + cLSND1ADDR) + RdIdx) And &HFF
                CnfgSnd01Prm.Snd1HighAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + (cLSND0HIN + cLSND1ADDR) + RdIdx) >> 8) And &HFF
            Next RdIdx
            '<<<< For MODBUS

            InitSetCnfgSnd01Prm = 1

        Catch ex As Exception

            If bDEBUG Then MsgBox("InitSetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            InitSetCnfgSnd01Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Packs both channels of CnfgSnd01Prm into the write buffer using the layout
    ''' InitSetCnfgSnd01Prm reads, then stores the byte checksum in ChckSumBuf(6).
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        Dim ModBsAddr As Integer
        Dim WrIdx As Integer
        Dim WrBuf As UInt16

        Try
            InitGetCnfgSnd01Prm = 0

            'For MODBUS >>>>
            ModBsAddr = MBSvOffst.CONFIG_LEVEL_SND0_PRM_OFFST

            MBWrRegBuf(ModBsAddr + cINITMARK) = CnfgSnd01Prm.BlockInitMark
            MBWrRegBuf(ModBsAddr + cCHCKSUM) = 0

            ' A missing &HAAAA mark returns 0 after writing only the mark and the zeroed checksum
            ' register.
            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then Return InitGetCnfgSnd01Prm

            'General parameters:
            MBWrRegBuf(ModBsAddr + cLSND0TYPE) = CnfgSnd01Prm.Snd0TypParam
            ' Masking the signed limit to 16 bits lets CUShort accept negative values. For
            ' example, −2 And &HFFFF gives &HFFFE = 65534, which the reader turns back into −2.
            MBWrRegBuf(ModBsAddr + cLSND0LWA) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(ModBsAddr + cLSND0LWW) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(ModBsAddr + cLSND0HIA) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(ModBsAddr + cLSND0HIW) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            'Table content:
            For WrIdx = 0 To 31
                ' Table entries use the same 16-bit two's complement packing as the limits.
                MBWrRegBuf(ModBsAddr + (cLSND0TBL + WrIdx)) = CUShort(CnfgSnd01Prm.Snd0Table(WrIdx) And &HFFFF)
            Next WrIdx

            'Channel name:
            For WrIdx = 0 To 7
                ' The odd-index character is placed in the high byte first. The even-index
                ' character is then added into the low byte, giving the same layout the reader
                ' splits.
                MBWrRegBuf(ModBsAddr + cLSND0NAME + WrIdx) = (CUShort(CnfgSnd01Prm.Snd0NameStr(2 * WrIdx + 1)) << 8) And &HFF00
                MBWrRegBuf(ModBsAddr + cLSND0NAME + WrIdx) += CnfgSnd01Prm.Snd0NameStr(2 * WrIdx)
            Next WrIdx
            'Low threshold alarm message:
            For WrIdx = 0 To 8
                MBWrRegBuf(ModBsAddr + cLSND0LWN + WrIdx) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * WrIdx + 1)) << 8) And &HFF00
                MBWrRegBuf(ModBsAddr + cLSND0LWN + WrIdx) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * WrIdx)
            Next WrIdx
            'High threshold alarm message:
            For WrIdx = 0 To 8
                MBWrRegBuf(ModBsAddr + cLSND0HIN + WrIdx) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * WrIdx + 1)) << 8) And &HFF00
                MBWrRegBuf(ModBsAddr + cLSND0HIN + WrIdx) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * WrIdx)
            Next WrIdx

            'General parameters:
            MBWrRegBuf(ModBsAddr + (cLSND0TYPE + cLSND1ADDR)) = CnfgSnd01Prm.Snd1TypParam
            ' Channel 1 repeats channel 0's packing at offsets raised by cLSND1ADDR.
            MBWrRegBuf(ModBsAddr + (cLSND0LWA + cLSND1ADDR)) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(ModBsAddr + (cLSND0LWW + cLSND1ADDR)) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(ModBsAddr + (cLSND0HIA + cLSND1ADDR)) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(ModBsAddr + (cLSND0HIW + cLSND1ADDR)) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            'Table content:
            For WrIdx = 0 To 31
                MBWrRegBuf(ModBsAddr + ((cLSND0TBL + cLSND1ADDR) + WrIdx)) = CUShort(CnfgSnd01Prm.Snd1Table(WrIdx) And &HFFFF)
            Next WrIdx

            'Channel name:
            For WrIdx = 0 To 7
                MBWrRegBuf(ModBsAddr + ((cLSND0NAME + cLSND1ADDR) + WrIdx)) = (CUShort(CnfgSnd01Prm.Snd1NameStr(2 * WrIdx + 1)) << 8) And &HFF00
                MBWrRegBuf(ModBsAddr + ((cLSND0NAME + cLSND1ADDR) + WrIdx)) += CnfgSnd01Prm.Snd1NameStr(2 * WrIdx)
            Next WrIdx
            'Low threshold alarm message:
            For WrIdx = 0 To 8
                MBWrRegBuf(ModBsAddr + ((cLSND0LWN + cLSND1ADDR) + WrIdx)) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * WrIdx + 1)) << 8) And &HFF00
                MBWrRegBuf(ModBsAddr + ((cLSND0LWN + cLSND1ADDR) + WrIdx)) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * WrIdx)
            Next WrIdx
            'High threshold alarm message:
            For WrIdx = 0 To 8
                MBWrRegBuf(ModBsAddr + ((cLSND0HIN + cLSND1ADDR) + WrIdx)) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * WrIdx + 1)) << 8) And &HFF00
                MBWrRegBuf(ModBsAddr + ((cLSND0HIN + cLSND1ADDR) + WrIdx)) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * WrIdx)
            Next WrIdx

            'Calcul check sum:
            WrBuf = 0
            ' The sum covers block-relative registers 2 to 127 for both channels together, so both
            ' channels' fields feed one checksum.
            For WrIdx = 2 To 127
                WrBuf += MBWrRegBuf(ModBsAddr + WrIdx) And &HFF
                WrBuf += MBWrRegBuf(ModBsAddr + WrIdx) >> 8
            Next WrIdx

            ' Slot 6 of ChckSumBuf belongs to the channel 0/1 level-sensor block.
            ChckSumBuf(6) = WrBuf
            '<<<< For MODBUS

            InitGetCnfgSnd01Prm = 1

        Catch ex As Exception

            If bDEBUG Then MsgBox("InitGetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            InitGetCnfgSnd01Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Reads channels 2 and 3 into CnfgSnd23Prm. It uses the same field offsets as the channel 0/1
    ''' reader, but relative to the CONFIG_LEVEL_SND2 block, with channel 3 placed cLSND1ADDR above
    ''' channel 2.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte

        Dim ModBsAddr As Integer
        Dim RdIdx As Integer

        Try
            InitSetCnfgSnd23Prm = 0

            'For MODBUS >>>>
            ModBsAddr = MBSvOffst.CONFIG_LEVEL_SND2_PRM_OFFST

            ' The mark and stored checksum are copied before the mark test, and the checksum is
            ' not verified here.
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(ModBsAddr + cINITMARK)
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(ModBsAddr + cCHCKSUM)

            ' If the mark is not &HAAAA, the channel 2 and channel 3 fields keep their previous
            ' values, and the function returns 0.
            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then Return InitSetCnfgSnd23Prm

            'General parameters:
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(ModBsAddr + cLSND0TYPE)
            ' Uses the same unsigned-to-signed mapping as the other limits: register values from
            ' &H8000 upward become negative.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0LWA) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0LWW) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0HIA) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(ModBsAddr + cLSND0HIW) Xor &H8000) - &H8000)
            'Table content:
            For RdIdx = 0 To 31
                CnfgSnd23Prm.Snd2Table(RdIdx) = CShort((MBRdRegBuf(ModBsAddr + (cLSND0TBL + RdIdx)) Xor &H8000) - &H8000)
            Next RdIdx

            'Channel name:
            For RdIdx = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cLSND0NAME + RdIdx) And &HFF
                CnfgSnd23Prm.Snd2NameStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cLSND0NAME + RdIdx) >> 8) And &HFF
            Next RdIdx
            'Low threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cLSND0LWN + RdIdx) And &HFF
                CnfgSnd23Prm.Snd2LowAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cLSND0LWN + RdIdx) >> 8) And &HFF
            Next RdIdx
            'High threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + cLSND0HIN + RdIdx) And &HFF
                CnfgSnd23Prm.Snd2HighAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + cLSND0HIN + RdIdx) >> 8) And &HFF
            Next RdIdx

            'General parameters:
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(ModBsAddr + (cLSND0TYPE + cLSND1ADDR))
            ' Channel 3 reads its fields at channel 2's offsets plus cLSND1ADDR.
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0LWA + cLSND1ADDR)) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0LWW + cLSND1ADDR)) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0HIA + cLSND1ADDR)) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(ModBsAddr + (cLSND0HIW + cLSND1ADDR)) Xor &H8000) - &H8000)
            'Table content:
            For RdIdx = 0 To 31
                CnfgSnd23Prm.Snd3Table(RdIdx) = CShort((MBRdRegBuf(ModBsAddr + ((cLSND0TBL + cLSND1ADDR) + RdIdx)) Xor &H8000) - &H8000)
            Next RdIdx

            'Channel name:
            For RdIdx = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + (cLSND0NAME + cLSND1ADDR) + RdIdx) And &HFF
                CnfgSnd23Prm.Snd3NameStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + (cLSND0NAME + cLSND1ADDR) + RdIdx) >> 8) And &HFF
            Next RdIdx
            'Low threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + (cLSND0LWN + cLSND1ADDR) + RdIdx) And &HFF
                CnfgSnd23Prm.Snd3LowAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + (cLSND0LWN + cLSND1ADDR) + RdIdx) >> 8) And &HFF
            Next RdIdx
            'High threshold alarm message:
            For RdIdx = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * RdIdx) = MBRdRegBuf(ModBsAddr + (cLSND0HIN + cLSND1ADDR) + RdIdx) And &HFF
                CnfgSnd23Prm.Snd3HighAlrmStr((2 * RdIdx) + 1) = (MBRdRegBuf(ModBsAddr + (cLSND0HIN + cLSND1ADDR) + RdIdx) >> 8) And &HFF
            Next RdIdx
            '<<<< For MODBUS

            InitSetCnfgSnd23Prm = 1

        Catch ex As Exception

            ' As in the other functions, an exception is reported only when bDEBUG is set, and the
            ' function returns 0.
            If bDEBUG Then MsgBox("InitSetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            InitSetCnfgSnd23Prm = 0

        End Try

    End Function

End Class
End Namespace
