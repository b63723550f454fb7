' Moves sensor parameter blocks between the register buffers and the configuration structures,
' with two sensors in each 128-word block. Each InitSet function decodes words from MBRdRegBuf
' into CnfgSnd23Prm or CnfgSnd45Prm. Each InitGet function encodes CnfgSnd01Prm, CnfgSnd23Prm or
' CnfgSnd45Prm into MBWrRegBuf at the same base and offsets, so a block read by a Set can be
' written back by the matching Get. Each Get also stores a byte sum of its block in one slot of
' ChckSumBuf. Every function returns 1 on success, and 0 if the block's first word is not &HAAAA
' or an exception is raised.
Imports System.IO.Ports
Imports System.Management
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decoded Sound-2 and Sound-3 parameters, filled by InitSetCnfgSnd23Prm from MBRdRegBuf and
    ''' encoded into MBWrRegBuf by InitGetCnfgSnd23Prm.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
    ''' <summary>
    ''' Decoded Sound-4 and Sound-5 parameters, filled by InitSetCnfgSnd45Prm and encoded by
    ''' InitGetCnfgSnd45Prm.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr

    ''' <summary>
    ''' Encodes CnfgSnd01Prm into the write-buffer words 640 to 767 and puts their byte sum in
    ''' ChckSumBuf(6). It returns 1 only when every field has been written and the sum has been
    ''' stored.
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        Try

            Dim I As Integer
            ' 320 * 2 = 640, and a block spans 128 words, so this block ends at 767 and the
            ' Sound-2/3 block starts at 768.
            Const Addr As Integer = 320 * 2                     'Configuration Registers Sound-0 and Sound-1 parameter structure 

            InitGetCnfgSnd01Prm = 0

            ' The mark and a zero second word are written before the mark is checked, so an
            ' unmarked structure still leaves both words in the buffer. The computed sum goes to
            ' ChckSumBuf, not to word 1.
            MBWrRegBuf(Addr + 0) = CnfgSnd01Prm.BlockInitMark
            MBWrRegBuf(Addr + 1) = 0

            ' The function exits here with the 0 set above, and no field words are written.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then Exit Function

            ' First sensor layout: word 2 is the type, 3 to 6 are the low alarm, low warning, high
            ' alarm and high warning limits, 7 to 38 is the 32-entry table, 39 to 46 is the name,
            ' 47 to 55 is the low alarm text and 56 to 64 is the high alarm text. The second
            ' sensor repeats this layout 63 words later, at 65 to 127.
            MBWrRegBuf(Addr + 2) = CnfgSnd01Prm.Snd0TypParam
            ' GetBytes followed by ToUInt16 keeps the 16-bit pattern of a signed limit so it fits
            ' an unsigned register. For example, -5 (&HFFFB) is stored as 65531.
            MBWrRegBuf(Addr + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0LowAlrmLim), 0)
            MBWrRegBuf(Addr + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0LowWarnLim), 0)
            MBWrRegBuf(Addr + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0HighAlrmLim), 0)
            MBWrRegBuf(Addr + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0HighWarnLim), 0)

            ' The 32 table entries go to words 7 to 38 and are converted the same way as the
            ' limits.
            For I = 0 To 31 Step 1
                MBWrRegBuf(Addr + 7 + I) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd0Table(I)), 0)
            Next I

            ' Packs two text bytes into each word, with the odd-index byte high and the even-index
            ' byte low. Bytes &H41 and &H42 give &H4241. CInt comes before the shift because
            ' Visual Basic masks a Byte shift count to 0 to 7, so a Byte shifted by 8 would not
            ' move. Eight words carry 16 name bytes.
            For I = 0 To 7
                MBWrRegBuf(Addr + 39 + I) = (CInt(CnfgSnd01Prm.Snd0NameStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 39 + I) = MBWrRegBuf(Addr + 39 + I) + CnfgSnd01Prm.Snd0NameStr(2 * I)
            Next I

            ' The alarm texts take nine words, or 18 bytes, so this loop runs 0 To 8 where the
            ' name loop runs 0 To 7.
            For I = 0 To 8
                MBWrRegBuf(Addr + 47 + I) = (CInt(CnfgSnd01Prm.Snd0LowAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 47 + I) = MBWrRegBuf(Addr + 47 + I) + CnfgSnd01Prm.Snd0LowAlrmStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 56 + I) = (CInt(CnfgSnd01Prm.Snd0HighAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 56 + I) = MBWrRegBuf(Addr + 56 + I) + CnfgSnd01Prm.Snd0HighAlrmStr(2 * I)
            Next I

            ' The second sensor's fields start here, each at the first sensor's offset plus 63.
            MBWrRegBuf(Addr + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(Addr + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1LowAlrmLim), 0)
            MBWrRegBuf(Addr + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1LowWarnLim), 0)
            MBWrRegBuf(Addr + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1HighAlrmLim), 0)
            MBWrRegBuf(Addr + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1HighWarnLim), 0)

            For I = 0 To 31 Step 1
                MBWrRegBuf(Addr + 70 + I) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd01Prm.Snd1Table(I)), 0)
            Next I

            For I = 0 To 7
                MBWrRegBuf(Addr + 102 + I) = (CInt(CnfgSnd01Prm.Snd1NameStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 102 + I) = MBWrRegBuf(Addr + 102 + I) + CnfgSnd01Prm.Snd1NameStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 110 + I) = (CInt(CnfgSnd01Prm.Snd1LowAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 110 + I) = MBWrRegBuf(Addr + 110 + I) + CnfgSnd01Prm.Snd1LowAlrmStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 119 + I) = (CInt(CnfgSnd01Prm.Snd1HighAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 119 + I) = MBWrRegBuf(Addr + 119 + I) + CnfgSnd01Prm.Snd1HighAlrmStr(2 * I)
            Next I

            ' Adds the low and high byte of words 2 to 127 and skips the mark and word 1. The
            ' highest possible total is 126 × 510 = 64260, which fits a UInt16, so the sum cannot
            ' wrap.
            Dim Sum As UInt16 = 0

            For I = 2 To 127 Step 1
                Sum += (MBWrRegBuf((Addr) + I) And 255) + (MBWrRegBuf((Addr) + I) >> 8)
            Next I

            ' Slot 6 holds this block's sum. The Sound-2/3 and Sound-4/5 blocks use slots 7 and 8.
            ChckSumBuf(6) = Sum

            InitGetCnfgSnd01Prm = 1


        Catch ex As Exception
            ' On any exception the result is 0, and words written before the failure stay in
            ' MBWrRegBuf.
            InitGetCnfgSnd01Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Decodes read-buffer words 768 to 895 into CnfgSnd23Prm using the same offsets that
    ''' InitGetCnfgSnd23Prm writes. It returns 1 only after all fields have been copied.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte

        Try

            Dim I As Integer
            ' &H300 = 768, the same base that InitGetCnfgSnd23Prm computes as 384 * 2.
            Const Addr As Integer = &H300

            InitSetCnfgSnd23Prm = 0

            ' The mark and word 1 are copied before the check, so they reach the structure even
            ' when 0 is returned. All other fields then keep their earlier values.
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(Addr + 0)
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(Addr + 1)

            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then Exit Function

            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(Addr + 2)
            ' ToInt16 reads the register's 16-bit pattern as signed, reversing the Get side. For
            ' example, 65531 (&HFFFB) becomes -5.
            CnfgSnd23Prm.Snd2LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 3)), 0)
            CnfgSnd23Prm.Snd2LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 4)), 0)
            CnfgSnd23Prm.Snd2HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 5)), 0)
            CnfgSnd23Prm.Snd2HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 6)), 0)

            For I = 0 To 31 Step 1
                ' The 32 table words are decoded to signed values the same way as the limits.
                CnfgSnd23Prm.Snd2Table(I) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 7 + I)), 0)
            Next I

            For I = 0 To 7
                ' Splits each word into two bytes, low half to the even index. &H4241 gives &H41
                ' then &H42. Each value is masked to 0 to 255 before CByte, so the conversion
                ' cannot overflow.
                CnfgSnd23Prm.Snd2NameStr(2 * I) = CByte(MBRdRegBuf(Addr + 39 + I) And 255)
                CnfgSnd23Prm.Snd2NameStr((2 * I + 1)) = CByte((MBRdRegBuf(Addr + 39 + I) >> 8) And 255)
            Next I

            ' Nine words become 18 low-alarm text bytes, matching the 0 To 8 loop on the write
            ' side.
            For I = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 47 + I) And 255)
                CnfgSnd23Prm.Snd2LowAlrmStr((2 * I + 1)) = CByte((MBRdRegBuf(Addr + 47 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 56 + I) And 255)
                CnfgSnd23Prm.Snd2HighAlrmStr((2 * I + 1)) = CByte((MBRdRegBuf(Addr + 56 + I) >> 8) And 255)
            Next I

            ' The Sound-3 fields start at offset 65 and mirror the Sound-2 layout shifted by 63.
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(Addr + 65)
            CnfgSnd23Prm.Snd3LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 66)), 0)
            CnfgSnd23Prm.Snd3LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 67)), 0)
            CnfgSnd23Prm.Snd3HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 68)), 0)
            CnfgSnd23Prm.Snd3HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 69)), 0)

            For I = 0 To 31 Step 1
                CnfgSnd23Prm.Snd3Table(I) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 70 + I)), 0)
            Next I

            For I = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * I) = CByte(MBRdRegBuf(Addr + 102 + I) And 255)
                CnfgSnd23Prm.Snd3NameStr(2 * I + 1) = CByte((MBRdRegBuf(Addr + 102 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 110 + I) And 255)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * I + 1) = CByte((MBRdRegBuf(Addr + 110 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 119 + I) And 255)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * I + 1) = CByte((MBRdRegBuf(Addr + 119 + I) >> 8) And 255)
            Next I

            InitSetCnfgSnd23Prm = 1

        Catch ex As Exception
            ' An exception returns 0 and leaves CnfgSnd23Prm partly updated with the fields copied
            ' before it.
            InitSetCnfgSnd23Prm = 0
        End Try

    End Function
    ''' <summary>
    ''' Encodes CnfgSnd23Prm into write-buffer words 768 to 895 and puts their byte sum in
    ''' ChckSumBuf(7).
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte

        Try

            Dim I As Integer
            ' 384 * 2 = 768 = &H300, which lines up with the read base in InitSetCnfgSnd23Prm and
            ' follows directly after the Sound-0/1 block.
            Const Addr As Integer = 384 * 2                 'Configuration Registers Sound-2 and Sound-3  parameter structure 

            InitGetCnfgSnd23Prm = 0

            MBWrRegBuf(Addr + 0) = CnfgSnd23Prm.BlockInitMark
            MBWrRegBuf(Addr + 1) = 0

            ' Without the mark, only words 768 and 769 are written and the function returns 0.
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then Exit Function

            MBWrRegBuf(Addr + 2) = CnfgSnd23Prm.Snd2TypParam
            MBWrRegBuf(Addr + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2LowAlrmLim), 0)
            MBWrRegBuf(Addr + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2LowWarnLim), 0)
            MBWrRegBuf(Addr + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2HighAlrmLim), 0)
            MBWrRegBuf(Addr + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2HighWarnLim), 0)

            For I = 0 To 31 Step 1
                MBWrRegBuf(Addr + 7 + I) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd2Table(I)), 0)
            Next I

            For I = 0 To 7
                ' Same packing as the Sound-0/1 name: the odd-index byte goes in the high half,
                ' widened with CInt before the shift.
                MBWrRegBuf(Addr + 39 + I) = (CInt(CnfgSnd23Prm.Snd2NameStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 39 + I) = MBWrRegBuf(Addr + 39 + I) + CnfgSnd23Prm.Snd2NameStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 47 + I) = (CInt(CnfgSnd23Prm.Snd2LowAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 47 + I) = MBWrRegBuf(Addr + 47 + I) + CnfgSnd23Prm.Snd2LowAlrmStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 56 + I) = (CInt(CnfgSnd23Prm.Snd2HighAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 56 + I) = MBWrRegBuf(Addr + 56 + I) + CnfgSnd23Prm.Snd2HighAlrmStr(2 * I)
            Next I

            ' The Sound-3 fields start at offset 65.
            MBWrRegBuf(Addr + 65) = CnfgSnd23Prm.Snd3TypParam
            MBWrRegBuf(Addr + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3LowAlrmLim), 0)
            MBWrRegBuf(Addr + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3LowWarnLim), 0)
            MBWrRegBuf(Addr + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3HighAlrmLim), 0)
            MBWrRegBuf(Addr + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3HighWarnLim), 0)

            For I = 0 To 31 Step 1
                MBWrRegBuf(Addr + 70 + I) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd23Prm.Snd3Table(I)), 0)
            Next I

            For I = 0 To 7
                MBWrRegBuf(Addr + 102 + I) = (CInt(CnfgSnd23Prm.Snd3NameStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 102 + I) = MBWrRegBuf(Addr + 102 + I) + CnfgSnd23Prm.Snd3NameStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 110 + I) = (CInt(CnfgSnd23Prm.Snd3LowAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 110 + I) = MBWrRegBuf(Addr + 110 + I) + CnfgSnd23Prm.Snd3LowAlrmStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 119 + I) = (CInt(CnfgSnd23Prm.Snd3HighAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 119 + I) = MBWrRegBuf(Addr + 119 + I) + CnfgSnd23Prm.Snd3HighAlrmStr(2 * I)
            Next I

            Dim Sum As UInt16 = 0

            ' The same 126-word byte sum as the Sound-0/1 block, with the same 64260 ceiling.
            For I = 2 To 127 Step 1
                Sum += (MBWrRegBuf((Addr) + I) And 255) + (MBWrRegBuf((Addr) + I) >> 8)
            Next I

            ' Slot 7 holds the Sound-2/3 block's sum.
            ChckSumBuf(7) = Sum

            InitGetCnfgSnd23Prm = 1


        Catch ex As Exception
            ' A failure returns 0 and leaves any words already written in MBWrRegBuf.
            InitGetCnfgSnd23Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Decodes read-buffer words 896 to 1023 into CnfgSnd45Prm with the same layout as the other
    ''' blocks.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte

        Try

            Dim I As Integer
            ' &H380 = 896, which is 128 words after the Sound-2/3 base and equal to 448 * 2 in
            ' InitGetCnfgSnd45Prm.
            Const Addr As Integer = &H380

            InitSetCnfgSnd45Prm = 0

            ' The mark and word 1 are stored even when the check below fails. The rest of
            ' CnfgSnd45Prm then keeps its earlier contents.
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(Addr + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(Addr + 1)

            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Exit Function

            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(Addr + 2)
            ' The register bit pattern becomes a signed limit. For example, 65531 becomes -5.
            CnfgSnd45Prm.Snd4LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 3)), 0)
            CnfgSnd45Prm.Snd4LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 4)), 0)
            CnfgSnd45Prm.Snd4HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 5)), 0)
            CnfgSnd45Prm.Snd4HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 6)), 0)

            For I = 0 To 31 Step 1
                CnfgSnd45Prm.Snd4Table(I) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 7 + I)), 0)
            Next I

            For I = 0 To 7
                ' The low byte of each word goes to the even index and the high byte to the next
                ' index.
                CnfgSnd45Prm.Snd4NameStr(2 * I) = CByte(MBRdRegBuf(Addr + 39 + I) And 255)
                CnfgSnd45Prm.Snd4NameStr((2 * I + 1)) = CByte((MBRdRegBuf(Addr + 39 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 47 + I) And 255)
                CnfgSnd45Prm.Snd4LowAlrmStr((2 * I + 1)) = CByte((MBRdRegBuf(Addr + 47 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 56 + I) And 255)
                CnfgSnd45Prm.Snd4HighAlrmStr((2 * I + 1)) = CByte((MBRdRegBuf(Addr + 56 + I) >> 8) And 255)
            Next I

            ' The Sound-5 fields start at offset 65.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(Addr + 65)
            CnfgSnd45Prm.Snd5LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 66)), 0)
            CnfgSnd45Prm.Snd5LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 67)), 0)
            CnfgSnd45Prm.Snd5HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 68)), 0)
            CnfgSnd45Prm.Snd5HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 69)), 0)

            For I = 0 To 31 Step 1
                CnfgSnd45Prm.Snd5Table(I) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(Addr + 70 + I)), 0)
            Next I

            For I = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * I) = CByte(MBRdRegBuf(Addr + 102 + I) And 255)
                CnfgSnd45Prm.Snd5NameStr(2 * I + 1) = CByte((MBRdRegBuf(Addr + 102 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 110 + I) And 255)
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * I + 1) = CByte((MBRdRegBuf(Addr + 110 + I) >> 8) And 255)
            Next I

            For I = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * I) = CByte(MBRdRegBuf(Addr + 119 + I) And 255)
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * I + 1) = CByte((MBRdRegBuf(Addr + 119 + I) >> 8) And 255)
            Next I

            InitSetCnfgSnd45Prm = 1

        Catch ex As Exception
            ' An exception returns 0 and may leave CnfgSnd45Prm partly updated.
            InitSetCnfgSnd45Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Encodes CnfgSnd45Prm into write-buffer words 896 to 1023 and puts their byte sum in
    ''' ChckSumBuf(8).
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte

        Try

            Dim I As Integer
            ' 448 * 2 = 896 = &H380, so this block's words match the ones InitSetCnfgSnd45Prm
            ' decodes.
            Const Addr As Integer = 448 * 2                 'Configuration Registers Sound-4 and Sound-5  parameter structure 

            InitGetCnfgSnd45Prm = 0

            MBWrRegBuf(Addr + 0) = CnfgSnd45Prm.BlockInitMark
            MBWrRegBuf(Addr + 1) = 0

            ' Without the mark, only words 896 and 897 are written and the result stays 0.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Exit Function

            MBWrRegBuf(Addr + 2) = CnfgSnd45Prm.Snd4TypParam
            MBWrRegBuf(Addr + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4LowAlrmLim), 0)
            MBWrRegBuf(Addr + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4LowWarnLim), 0)
            MBWrRegBuf(Addr + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4HighAlrmLim), 0)
            MBWrRegBuf(Addr + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4HighWarnLim), 0)

            For I = 0 To 31 Step 1
                MBWrRegBuf(Addr + 7 + I) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd4Table(I)), 0)
            Next I

            For I = 0 To 7
                ' Same packing as the other blocks. The CInt widening is what lets the byte reach
                ' the high half.
                MBWrRegBuf(Addr + 39 + I) = (CInt(CnfgSnd45Prm.Snd4NameStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 39 + I) = MBWrRegBuf(Addr + 39 + I) + CnfgSnd45Prm.Snd4NameStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 47 + I) = (CInt(CnfgSnd45Prm.Snd4LowAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 47 + I) = MBWrRegBuf(Addr + 47 + I) + CnfgSnd45Prm.Snd4LowAlrmStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 56 + I) = (CInt(CnfgSnd45Prm.Snd4HighAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 56 + I) = MBWrRegBuf(Addr + 56 + I) + CnfgSnd45Prm.Snd4HighAlrmStr(2 * I)
            Next I

            ' The Sound-5 fields start at offset 65.
            MBWrRegBuf(Addr + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(Addr + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5LowAlrmLim), 0)
            MBWrRegBuf(Addr + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5LowWarnLim), 0)
            MBWrRegBuf(Addr + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5HighAlrmLim), 0)
            MBWrRegBuf(Addr + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5HighWarnLim), 0)

            For I = 0 To 31 Step 1
                MBWrRegBuf(Addr + 70 + I) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd45Prm.Snd5Table(I)), 0)
            Next I

            For I = 0 To 7
                MBWrRegBuf(Addr + 102 + I) = (CInt(CnfgSnd45Prm.Snd5NameStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 102 + I) = MBWrRegBuf(Addr + 102 + I) + CnfgSnd45Prm.Snd5NameStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 110 + I) = (CInt(CnfgSnd45Prm.Snd5LowAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 110 + I) = MBWrRegBuf(Addr + 110 + I) + CnfgSnd45Prm.Snd5LowAlrmStr(2 * I)
            Next I

            For I = 0 To 8
                MBWrRegBuf(Addr + 119 + I) = (CInt(CnfgSnd45Prm.Snd5HighAlrmStr(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(Addr + 119 + I) = MBWrRegBuf(Addr + 119 + I) + CnfgSnd45Prm.Snd5HighAlrmStr(2 * I)
            Next I

            Dim Sum As UInt16 = 0

            ' The same byte sum over words 2 to 127, which cannot exceed 64260.
            For I = 2 To 127 Step 1
                Sum += (MBWrRegBuf((Addr) + I) And 255) + (MBWrRegBuf((Addr) + I) >> 8)
            Next I

            ' Slot 8 holds the Sound-4/5 block's sum.
            ChckSumBuf(8) = Sum

            InitGetCnfgSnd45Prm = 1


        Catch ex As Exception
            ' A failure returns 0, and words written before the exception remain in MBWrRegBuf.
            InitGetCnfgSnd45Prm = 0
        End Try
    End Function

End Class
End Namespace
