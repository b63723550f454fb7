' Polls one block of holding registers from the device and turns it into the text of the form's
' measurement labels. The data covers the V1N to V3N and U12 to U31 mains labels, then current, P,
' Q, S, PF and Tn for each of 30 channels, a per-channel voltage picked by configuration, the two
' average labels and frequency. While ParameterRead is False, Read_Measurements first calls
' ReadFromDevice and derives the ratio fields and each channel's voltage type from
' DK124_ConfigBuffer. It then clears MBVariable.MBRdRegBuf, sets up the request with SetMBVars,
' and decodes the buffer only when Glb_ReadHoldingRegister returns 1. Some raw values also go into
' the DK411_Measurments fields.
Imports System.IO.Ports
Imports System.Management
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one poll cycle and returns nothing. Its outputs are label texts, the ratio fields and
    ''' channelCnfgVoltType entries from the configuration step, and DK411_Measurments fields. If
    ''' the register read does not return 1, nothing is decoded, so every label keeps the text from
    ''' the last successful poll. One ordering rule matters inside the decode: the three V-N texts
    ''' must be stored in VoltTypeList before the per-channel voltage labels near the end copy from
    ''' it. Moving those labels above the V-N lines would show empty text.
    ''' </summary>
    Private Sub Read_Measurements()

        ' Holds each unsigned 32-bit pair (current and S) between decoding and formatting. It is
        ' reused for every channel, so its value means nothing once the following label line has
        ' formatted it.
        Dim F32Val As UInt32
        ' Holds the P values. Like Signed_I32Val, which holds Q, it is an Integer, so both keep a
        ' signed 32-bit word pair.
        Dim I32Val As Integer
        Dim Signed_I32Val As Integer
        ' Holds the one-word values: PF and Tn for each channel.
        Dim I16Val As Int16
        ' Three slots, indices 0 to 2, one for each V-N label text. The array is local, so it
        ' starts empty on every call and only gets text inside a successful read. That is also the
        ' only place the channel voltage labels read it. Its Length of 3 is what the clamp in the
        ' loop below compares against.
        Dim VoltTypeList As String() = New String(2) {}
        Dim i As Integer
        ' The configuration step runs only while ParameterRead is False, and this method reads the
        ' flag without changing it. channelCnfgVoltType and the ratio fields persist between
        ' calls, so a poll that skips this step reuses the values set the last time it ran.
        If ParameterRead = False Then
            ' ReadFromDevice runs first because the ratio and voltage-type lines below take their
            ' bytes from DK124_ConfigBuffer.
            ReadFromDevice()
            ' bytesToInt combines the bytes at 196 and 197 into one integer, and the result is
            ' multiplied by 5. For example, if the pair yields 100, CurrTrfRatio becomes 500.
            CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(196), DK124_ConfigBuffer(197)) * 5
            ' Unlike the current ratio, this one is taken unscaled from the byte pair at 258 and
            ' 259.
            VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(258), DK124_ConfigBuffer(259))
            ' Worked example: VoltTrfRatio 10 and CurrTrfRatio 500 give 10 × 500 / 10 = 500. The /
            ' operator divides in floating point, so a product such as 3 × 5 = 15 gives 1.5 before
            ' the result is stored in ActRatio.
            ActRatio = (VoltTrfRatio * CurrTrfRatio) / 10
            ' One configuration byte per channel, read from offsets 354 to 383 of
            ' DK124_ConfigBuffer, so channel i + 1 takes byte 354 + i.
            For i = 0 To 29
                ' The mask keeps only the two low bits, so the type is 0 to 3 whatever the rest of
                ' the byte holds. For example, byte 0x06 gives 2, which selects VoltTypeList(2).
                ' Byte 0x07 gives 3, which the next line turns into 0.
                channelCnfgVoltType(i) = DK124_ConfigBuffer(354 + i) And &H3
                ' A type with no entry in VoltTypeList falls back to the first phase.
                If channelCnfgVoltType(i) > VoltTypeList.Length - 1 Then channelCnfgVoltType(i) = 0
            Next
        End If
        ' Zeroing the whole read buffer before each request means any word the read leaves
        ' unfilled decodes as 0, not as a value from the previous poll.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' Sets up the holding-register request with the values 20480, 16 and 20. The decoding
        ' below indexes MBRdRegBuf from word 0 to word 316, so the buffer must hold at least 317
        ' words.
        MBVariable.SetMBVars(20480, 16, 20)
        ' Only a return value of 1 lets decoding go ahead. Any other result skips the whole block,
        ' leaving every label, VoltTypeList entry and DK411_Measurments field unchanged.
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then

            ' The first six values are 32-bit pairs at even word offsets 0 to 10.
            ' Convert_MBUshortToUint32 takes the offset of the pair's first word, so each next
            ' value starts two words later.
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0)
            ' Convert_CalcType turns the raw value into label text. Its second argument is a
            ' per-measurement code: 0, 1 and 2 for the three V-N labels here, and 3 to 5 for U12
            ' to U31.
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, 0)
            ' The formatted text is kept, rather than the raw value, so each channel's voltage
            ' label can show exactly the same string as the V-N label it points to.
            VoltTypeList(0) = Lbl_Mains_Val_V_V1N.Text
            ' Second V-N pair at offset 2, formatted with code 1 and saved as VoltTypeList(1).
            DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2)
            Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, 1)
            VoltTypeList(1) = Lbl_Mains_Val_V_V2N.Text
            ' Third V-N pair at offset 4, formatted with code 2 and saved as VoltTypeList(2), the
            ' entry a channel with type 2 will show.
            DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4)
            Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, 2)
            VoltTypeList(2) = Lbl_Mains_Val_V_V3N.Text

            ' U group: pairs at offsets 6, 8 and 10. They are not copied into VoltTypeList, and
            ' channel types are clamped to 0 to 2, so no channel voltage label can show a U value.
            DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6)
            Lbl_Mains_Val_V_U12.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, 3)
            DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8)
            Lbl_Mains_Val_V_U23.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, 4)
            DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 10)
            Lbl_Mains_Val_V_U31.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, 5)

            ' Current block: 30 pairs at offsets 12 to 70, with channel n at 12 + 2 × (n − 1). For
            ' channel 30 that is 12 + 58 = 70. Every channel uses format code 6.
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 12)
            ' All 30 current labels share code 6, so changing how current is shown means changing
            ' it in every line of this block, or in Convert_CalcType itself.
            Lbl_Chn1_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 14)
            Lbl_Chn2_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 16)
            Lbl_Chn3_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 18)
            Lbl_Chn4_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 20)
            Lbl_Chn5_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 22)
            Lbl_Chn6_I_Val.Text = Convert_CalcType(F32Val, 6)
            ' Channel 7 current: 12 + 2 × 6 = 24, as the offset on this line shows.
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 24)
            Lbl_Chn7_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 26)
            Lbl_Chn8_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 28)
            Lbl_Chn9_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 30)
            Lbl_Chn10_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 32)
            Lbl_Chn11_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 34)
            Lbl_Chn12_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 36)
            Lbl_Chn13_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 38)
            Lbl_Chn14_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 40)
            Lbl_Chn15_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 42)
            ' Channel 16 current: 12 + 2 × 15 = 42.
            Lbl_Chn16_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 44)
            Lbl_Chn17_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 46)
            Lbl_Chn18_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 48)
            Lbl_Chn19_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 50)
            Lbl_Chn20_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 52)
            Lbl_Chn21_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 54)
            Lbl_Chn22_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 56)
            Lbl_Chn23_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 58)
            Lbl_Chn24_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 60)
            Lbl_Chn25_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 62)
            Lbl_Chn26_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 64)
            Lbl_Chn27_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 66)
            Lbl_Chn28_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 68)
            Lbl_Chn29_I_Val.Text = Convert_CalcType(F32Val, 6)
            F32Val = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 70)
            ' The current block ends with the pair at words 70 and 71. The P block starts at 72.
            Lbl_Chn30_I_Val.Text = Convert_CalcType(F32Val, 6)

            ' P block: pairs at 72 + 2 × (n − 1), so channel 1 is at 72 and channel 30 at 130, all
            ' formatted with code 13. They go through Convert_MBUshortToInt32 into an Integer, not
            ' through the unsigned path used for current and S.
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 72)
            Lbl_Chn1_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 74)
            Lbl_Chn2_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 76)
            Lbl_Chn3_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 78)
            Lbl_Chn4_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 80)
            Lbl_Chn5_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 82)
            Lbl_Chn6_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 84)
            Lbl_Chn7_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 86)
            Lbl_Chn8_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 88)
            Lbl_Chn9_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 90)
            Lbl_Chn10_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 92)
            Lbl_Chn11_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 94)
            Lbl_Chn12_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 96)
            Lbl_Chn13_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 98)
            Lbl_Chn14_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 100)
            ' Channel 15 P: 72 + 2 × 14 = 100.
            Lbl_Chn15_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 102)
            Lbl_Chn16_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 104)
            Lbl_Chn17_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 106)
            Lbl_Chn18_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 108)
            Lbl_Chn19_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 110)
            Lbl_Chn20_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 112)
            Lbl_Chn21_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 114)
            Lbl_Chn22_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 116)
            Lbl_Chn23_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 118)
            Lbl_Chn24_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 120)
            Lbl_Chn25_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 122)
            Lbl_Chn26_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 124)
            Lbl_Chn27_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 126)
            Lbl_Chn28_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 128)
            Lbl_Chn29_P_Val.Text = Convert_CalcType(I32Val, 13)
            I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 130)
            ' Last P pair at 130 and 131. Q begins right after at 132.
            Lbl_Chn30_P_Val.Text = Convert_CalcType(I32Val, 13)

            ' Q block: pairs at 132 + 2 × (n − 1), covering 132 to 190, format code 14. It uses
            ' the same Integer conversion as P.
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 132)
            Lbl_Chn1_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 134)
            Lbl_Chn2_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 136)
            Lbl_Chn3_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 138)
            Lbl_Chn4_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 140)
            Lbl_Chn5_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 142)
            Lbl_Chn6_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 144)
            Lbl_Chn7_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 146)
            Lbl_Chn8_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 148)
            Lbl_Chn9_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 150)
            Lbl_Chn10_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 152)
            Lbl_Chn11_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 154)
            Lbl_Chn12_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 156)
            Lbl_Chn13_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 158)
            Lbl_Chn14_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 160)
            ' Channel 15 Q: 132 + 2 × 14 = 160.
            Lbl_Chn15_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 162)
            Lbl_Chn16_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 164)
            Lbl_Chn17_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 166)
            Lbl_Chn18_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 168)
            Lbl_Chn19_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 170)
            Lbl_Chn20_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 172)
            Lbl_Chn21_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 174)
            Lbl_Chn22_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 176)
            Lbl_Chn23_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 178)
            Lbl_Chn24_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 180)
            Lbl_Chn25_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 182)
            Lbl_Chn26_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 184)
            Lbl_Chn27_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 186)
            Lbl_Chn28_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 188)
            Lbl_Chn29_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)
            Signed_I32Val = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 190)
            Lbl_Chn30_Q_Val.Text = Convert_CalcType(Signed_I32Val, 14)

            ' S block: unsigned pairs at 192 + 2 × (n − 1), covering 192 to 250, format code 18.
            ' The result goes back into F32Val, the same variable the current block used.
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 192), UInteger)
            Lbl_Chn1_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 194), UInteger)
            Lbl_Chn2_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 196), UInteger)
            Lbl_Chn3_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 198), UInteger)
            Lbl_Chn4_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 200), UInteger)
            Lbl_Chn5_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 202), UInteger)
            Lbl_Chn6_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 204), UInteger)
            Lbl_Chn7_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 206), UInteger)
            Lbl_Chn8_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 208), UInteger)
            Lbl_Chn9_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 210), UInteger)
            Lbl_Chn10_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 212), UInteger)
            Lbl_Chn11_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 214), UInteger)
            Lbl_Chn12_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 216), UInteger)
            Lbl_Chn13_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 218), UInteger)
            Lbl_Chn14_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 220), UInteger)
            ' Channel 15 S: 192 + 2 × 14 = 220.
            Lbl_Chn15_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 222), UInteger)
            Lbl_Chn16_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 224), UInteger)
            Lbl_Chn17_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 226), UInteger)
            Lbl_Chn18_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 228), UInteger)
            Lbl_Chn19_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 230), UInteger)
            Lbl_Chn20_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 232), UInteger)
            Lbl_Chn21_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 234), UInteger)
            Lbl_Chn22_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 236), UInteger)
            Lbl_Chn23_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 238), UInteger)
            Lbl_Chn24_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 240), UInteger)
            Lbl_Chn25_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 242), UInteger)
            Lbl_Chn26_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 244), UInteger)
            Lbl_Chn27_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 246), UInteger)
            Lbl_Chn28_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 248), UInteger)
            Lbl_Chn29_S_Val.Text = Convert_CalcType(F32Val, 18)
            F32Val = CType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 250), UInteger)
            ' Last S pair at 250 and 251. The next two pairs, 252 to 255, are not decoded here but
            ' near the end of the method for the average labels.
            Lbl_Chn30_S_Val.Text = Convert_CalcType(F32Val, 18)

            ' PF block switches to single words: channel n at 256 + (n − 1), covering 256 to 285,
            ' format code 22. Convert_MBUshortToInt16 takes one word, so offsets now step by one.
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 256)
            Lbl_Chn1_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 257)
            Lbl_Chn2_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 258)
            Lbl_Chn3_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 259)
            Lbl_Chn4_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 260)
            Lbl_Chn5_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 261)
            Lbl_Chn6_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 262)
            Lbl_Chn7_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 263)
            Lbl_Chn8_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 264)
            Lbl_Chn9_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 265)
            Lbl_Chn10_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 266)
            Lbl_Chn11_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 267)
            Lbl_Chn12_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 268)
            Lbl_Chn13_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 269)
            Lbl_Chn14_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 270)
            ' Channel 15 PF: 256 + 14 = 270.
            Lbl_Chn15_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 271)
            Lbl_Chn16_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 272)
            Lbl_Chn17_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 273)
            Lbl_Chn18_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 274)
            Lbl_Chn19_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 275)
            Lbl_Chn20_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 276)
            Lbl_Chn21_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 277)
            Lbl_Chn22_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 278)
            Lbl_Chn23_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 279)
            Lbl_Chn24_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 280)
            Lbl_Chn25_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 281)
            Lbl_Chn26_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 282)
            Lbl_Chn27_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 283)
            Lbl_Chn28_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 284)
            Lbl_Chn29_PF_Val.Text = Convert_CalcType(I16Val, 22)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 285)
            ' PF for channel 30 is word 285. The Tn block continues at 286 with no gap.
            Lbl_Chn30_PF_Val.Text = Convert_CalcType(I16Val, 22)

            ' Tn block: one word per channel at 286 + (n − 1), covering 286 to 315, format code
            ' 90. The next word, 316, is read for frequency at the end.
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 286)
            Lbl_Chn1_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 287)
            Lbl_Chn2_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 288)
            Lbl_Chn3_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 289)
            Lbl_Chn4_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 290)
            Lbl_Chn5_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 291)
            Lbl_Chn6_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 292)
            Lbl_Chn7_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 293)
            Lbl_Chn8_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 294)
            Lbl_Chn9_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 295)
            Lbl_Chn10_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 296)
            Lbl_Chn11_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 297)
            Lbl_Chn12_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 298)
            Lbl_Chn13_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 299)
            Lbl_Chn14_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 300)
            ' Channel 15 Tn: 286 + 14 = 300.
            Lbl_Chn15_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 301)
            Lbl_Chn16_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 302)
            Lbl_Chn17_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 303)
            Lbl_Chn18_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 304)
            Lbl_Chn19_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 305)
            Lbl_Chn20_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 306)
            Lbl_Chn21_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 307)
            Lbl_Chn22_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 308)
            Lbl_Chn23_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 309)
            Lbl_Chn24_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 310)
            Lbl_Chn25_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 311)
            Lbl_Chn26_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 312)
            Lbl_Chn27_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 313)
            Lbl_Chn28_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 314)
            Lbl_Chn29_Tn_Val.Text = Convert_CalcType(I16Val, 90)
            I16Val = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 315)
            Lbl_Chn30_Tn_Val.Text = Convert_CalcType(I16Val, 90)

            ' Each channel's voltage caption and value are looked up through the channel's stored
            ' type: the caption from channelCnfgVoltName, the value from the V-N text saved above.
            ' If channel 1 has type 2, its caption is channelCnfgVoltName(2) and its value is the
            ' V3N label text. The clamp in the configuration step keeps the VoltTypeList index
            ' within 0 to 2.
            Lbl_Chn1_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(0))
            ' Copies label text, not a number, so the channel shows the same rounding and units
            ' that Convert_CalcType gave the V-N label.
            Lbl_Chn1_V_Val.Text = VoltTypeList(channelCnfgVoltType(0))

            ' Channel 2 uses channelCnfgVoltType(1), which came from configuration byte 355.
            Lbl_Chn2_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(1))
            Lbl_Chn2_V_Val.Text = VoltTypeList(channelCnfgVoltType(1))

            Lbl_Chn3_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(2))
            Lbl_Chn3_V_Val.Text = VoltTypeList(channelCnfgVoltType(2))

            Lbl_Chn4_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(3))
            Lbl_Chn4_V_Val.Text = VoltTypeList(channelCnfgVoltType(3))

            Lbl_Chn5_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(4))
            Lbl_Chn5_V_Val.Text = VoltTypeList(channelCnfgVoltType(4))

            Lbl_Chn6_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(5))
            Lbl_Chn6_V_Val.Text = VoltTypeList(channelCnfgVoltType(5))

            Lbl_Chn7_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(6))
            Lbl_Chn7_V_Val.Text = VoltTypeList(channelCnfgVoltType(6))

            Lbl_Chn8_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(7))
            Lbl_Chn8_V_Val.Text = VoltTypeList(channelCnfgVoltType(7))

            Lbl_Chn9_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(8))
            Lbl_Chn9_V_Val.Text = VoltTypeList(channelCnfgVoltType(8))

            Lbl_Chn10_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(9))
            Lbl_Chn10_V_Val.Text = VoltTypeList(channelCnfgVoltType(9))

            Lbl_Chn11_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(10))
            Lbl_Chn11_V_Val.Text = VoltTypeList(channelCnfgVoltType(10))

            Lbl_Chn12_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(11))
            Lbl_Chn12_V_Val.Text = VoltTypeList(channelCnfgVoltType(11))

            Lbl_Chn13_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(12))
            Lbl_Chn13_V_Val.Text = VoltTypeList(channelCnfgVoltType(12))

            Lbl_Chn14_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(13))
            Lbl_Chn14_V_Val.Text = VoltTypeList(channelCnfgVoltType(13))

            ' Channel 15 uses entry 14, from configuration byte 368.
            Lbl_Chn15_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(14))
            Lbl_Chn15_V_Val.Text = VoltTypeList(channelCnfgVoltType(14))

            Lbl_Chn16_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(15))
            Lbl_Chn16_V_Val.Text = VoltTypeList(channelCnfgVoltType(15))

            Lbl_Chn17_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(16))
            Lbl_Chn17_V_Val.Text = VoltTypeList(channelCnfgVoltType(16))

            Lbl_Chn18_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(17))
            Lbl_Chn18_V_Val.Text = VoltTypeList(channelCnfgVoltType(17))

            Lbl_Chn19_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(18))
            Lbl_Chn19_V_Val.Text = VoltTypeList(channelCnfgVoltType(18))

            Lbl_Chn20_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(19))
            Lbl_Chn20_V_Val.Text = VoltTypeList(channelCnfgVoltType(19))

            Lbl_Chn21_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(20))
            Lbl_Chn21_V_Val.Text = VoltTypeList(channelCnfgVoltType(20))

            Lbl_Chn22_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(21))
            Lbl_Chn22_V_Val.Text = VoltTypeList(channelCnfgVoltType(21))

            Lbl_Chn23_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(22))
            Lbl_Chn23_V_Val.Text = VoltTypeList(channelCnfgVoltType(22))

            Lbl_Chn24_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(23))
            Lbl_Chn24_V_Val.Text = VoltTypeList(channelCnfgVoltType(23))

            Lbl_Chn25_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(24))
            Lbl_Chn25_V_Val.Text = VoltTypeList(channelCnfgVoltType(24))

            Lbl_Chn26_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(25))
            Lbl_Chn26_V_Val.Text = VoltTypeList(channelCnfgVoltType(25))

            Lbl_Chn27_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(26))
            Lbl_Chn27_V_Val.Text = VoltTypeList(channelCnfgVoltType(26))

            Lbl_Chn28_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(27))
            Lbl_Chn28_V_Val.Text = VoltTypeList(channelCnfgVoltType(27))

            Lbl_Chn29_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(28))
            Lbl_Chn29_V_Val.Text = VoltTypeList(channelCnfgVoltType(28))

            Lbl_Chn30_V_Cap.Text = channelCnfgVoltName(channelCnfgVoltType(29))
            ' Channel 30 uses entry 29, which came from configuration byte 383, the last byte the
            ' loop reads.
            Lbl_Chn30_V_Val.Text = VoltTypeList(channelCnfgVoltType(29))

            ' These mains current fields reuse the first three pairs of the current block, so
            ' I_R_rms, I_S_rms and I_T_rms hold the same raw values shown in the channel 1, 2 and
            ' 3 current labels.
            DK411_Measurments.I_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 12)
            DK411_Measurments.I_S_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 14)
            DK411_Measurments.I_T_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 16)
            ' The pair at 252 is stored in I_NM_rms and shown in the Vavg label with code 1. The
            ' pair at 254 goes straight to the Uavg label, also with code 1, without being kept in
            ' DK411_Measurments.
            DK411_Measurments.I_NM_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 252)
            Lbl_Mains_Val_V_Vavg.Text = Convert_CalcType(DK411_Measurments.I_NM_rms, 1)
            Lbl_Mains_Val_V_Uavg.Text = Convert_CalcType(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 254), 1)

            DK411_Measurments.P_R = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 22)
            DK411_Measurments.P_S = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 24)
            DK411_Measurments.P_T = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 26)
            DK411_Measurments.MainTotalP = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 28)

            DK411_Measurments.Q_R = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 30)
            DK411_Measurments.Q_S = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 32)
            DK411_Measurments.Q_T = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 34)
            DK411_Measurments.MainTotalQ = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 36)

            DK411_Measurments.S_R = CType(Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 38), UInteger)
            DK411_Measurments.S_S = CType(Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 40), UInteger)
            DK411_Measurments.S_T = CType(Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 42), UInteger)
            DK411_Measurments.MainTotalS = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 44)

            DK411_Measurments.CosR = CType(Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 46), Short)
            DK411_Measurments.CosS = CType(Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 47), Short)
            DK411_Measurments.CosT = CType(Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 48), Short)
            DK411_Measurments.MainTotalCos = CType(Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 49), Short)

            ' Word 316, the last one used from the buffer, is read as a single word and kept in
            ' MainFreq.
            DK411_Measurments.MainFreq = CType(Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 316), UShort)

            ' Frequency is formatted with code 26, the only place that code is used in this
            ' method.
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, 26)

        End If


    End Sub
End Class
End Namespace
