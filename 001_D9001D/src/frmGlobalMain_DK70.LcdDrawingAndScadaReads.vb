' Refreshes the form from a connected controller through Modbus holding-register reads: mains
' measurements, temperature and pressure inputs, service and hour counters, alarm and warning
' words, the clock, and a 128x64 picture built from register data. Every read follows the same
' order: clear the shared MBRdRegBuf, set the start address and register count with SetMBVars,
' call Glb_ReadHoldingRegister, and decode only when it returns 1. Decoded numbers are stored in
' the DK411_Measurments and DK70_Counters structures. They are then formatted into labels through
' Convert_CalcType or Convert_CalcTypeWithArgs. Input and output function names come from
' DK411_ConfigBuffer, which UpdateIOList reads after ReadFromDevice whenever ParameterRead is
' False.
Imports System.IO.Ports
Imports System.Math

Imports System.Drawing.Drawing2D
Imports D9001D.MBVariable
Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the display picture from the first 512 words of the shared MBRdRegBuf, which must
    ''' already hold display data because no read is made here. The words form 8 pages of 64. Each
    ''' word covers two adjacent pixel columns: the low byte gives the even column and the high byte
    ''' the odd one. Each bit of a byte is one pixel row within that page's 8-row band. Lit bits
    ''' become navy pixels, and every other pixel is left as the new bitmap created it.
    ''' </summary>
    Private Sub DrawLcdPic()
        Dim pos_y As Integer
        Dim Cnt_page As Integer
        Dim Cnt_Col As Integer
        Dim ByteLeft As Byte
        Dim ByteRigth As Byte
        Dim x As Integer, y As Integer
        ' Disposing the previous bitmap keeps each refresh from leaving another undisposed 128x64
        ' image behind.
        If Not MyLcdBitmap Is Nothing Then MyLcdBitmap.Dispose()        'clear old image
        MyLcdBitmap = New Bitmap(128, 64)
        For Cnt_page = 0 To 7
            For Cnt_Col = 0 To 63
                ' The word index is page * 64 + column, so page 2, column 5 reads index 133.
                ' Masking with 255 keeps the low byte, which drives pixel column 2 * column.
                ByteLeft = MBRdRegBuf(Cnt_page * 64 + Cnt_Col) And 255
                ' Shifting right by 8 before masking takes the high byte, which drives the odd
                ' pixel column x + 1.
                ByteRigth = (MBRdRegBuf(Cnt_page * 64 + Cnt_Col) >> 8) And 255
                For pos_y = 0 To 7
                    ' Rows are flipped: page 0 bit 0 lands on bottom row 63 and page 7 bit 7 on
                    ' top row 0. Example: word 130 (page 2, column 2) holding 0x0100 has only
                    ' high-byte bit 0 set, so x = 4, y = 63 - 16 - 0 = 47, and pixel (5, 47) is
                    ' lit.
                    y = 63 - (8 * Cnt_page) - pos_y
                    x = 2 * Cnt_Col
                    ' Math.Pow(2, pos_y) is the single-bit mask for row pos_y, and any nonzero
                    ' result of the And counts as lit.
                    If ByteLeft And Math.Pow(2, pos_y) Then
                        MyLcdBitmap.SetPixel(x, y, Color.Navy)
                    End If
                    If ByteRigth And Math.Pow(2, pos_y) Then
                        MyLcdBitmap.SetPixel(x + 1, y, Color.Navy)
                    End If
                Next
            Next
        Next
        ' The picture box shows the new bitmap, while MyLcdBitmap keeps the reference that the
        ' next call disposes.
        PctrBx_Lcd.Image = MyLcdBitmap
    End Sub
    ''' <summary>
    ''' Reads three register blocks in sequence and pushes the values to the Mains and general-input
    ''' labels and to the counter controls. The sensor and counter reads sit inside the success
    ''' branch of the mains read. A failed mains read therefore skips all three, and every label
    ''' keeps its last text. Most values are written to two labels, so both must be kept in step
    ''' when an offset changes.
    ''' </summary>
    Private Sub Read_MeasurmentsAndCounters()
        Dim read_ret As Integer
        ' While ParameterRead is False, ReadFromDevice runs first and then UpdateIOList relabels
        ' the inputs and outputs from DK411_ConfigBuffer, before any measurement is shown.
        If Not ParameterRead Then                                            'some value need's to be read from the device
            ReadFromDevice()
            UpdateIOList()
        End If
        'Mains measurement
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBRdRegBuf.Length)            'clear global source buffer (use feedback parameter as source)
        ' Starts at register 10240. The offsets decoded below run up to 68 (the pair starting at
        ' 67), which matches the 69 passed as the second argument.
        SetMBVars(10240, 69, 1)          'get data until the selected address
        read_ret = Glb_ReadHoldingRegister()
        ' Only a return of 1 leads to decoding. Any other value leaves the labels unchanged.
        If read_ret = 1 Then
            ' Unsigned 32-bit values take two registers each. The phase voltages sit at offsets 0,
            ' 2 and 4, the line-to-line voltages at 6, 8 and 10, and the currents at 12, 14 and
            ' 16.
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0)                      'Mains Volt
            Lbl_Mains_Val_V_V1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, ConvUintType.Volt)
            Lbl_GnrlInp_Val_V_L1N.Text = Convert_CalcType(DK411_Measurments.V_R_rms, ConvUintType.Volt)
            DK411_Measurments.V_S_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2)
            Lbl_Mains_Val_V_V2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, ConvUintType.Volt_L2N)
            Lbl_GnrlInp_Val_V_L2N.Text = Convert_CalcType(DK411_Measurments.V_S_rms, ConvUintType.Volt_L2N)
            DK411_Measurments.V_T_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4)
            Lbl_Mains_Val_V_V3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, ConvUintType.Volt_L3N)
            Lbl_GnrlInp_Val_V_L3N.Text = Convert_CalcType(DK411_Measurments.V_T_rms, ConvUintType.Volt_L3N)

            DK411_Measurments.V_RS_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6)
            Lbl_Mains_Val_V_U12.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, ConvUintType.Volt_L1L2)
            Lbl_GnrlInp_Val_V_L1L2.Text = Convert_CalcType(DK411_Measurments.V_RS_rms, ConvUintType.Volt_L1L2)
            DK411_Measurments.V_ST_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8)
            Lbl_Mains_Val_V_U23.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, ConvUintType.Volt_L2L3)
            Lbl_GnrlInp_Val_V_L2L3.Text = Convert_CalcType(DK411_Measurments.V_ST_rms, ConvUintType.Volt_L2L3)
            DK411_Measurments.V_TR_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 10)
            Lbl_Mains_Val_V_U31.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, ConvUintType.Volt_L3L1)
            Lbl_GnrlInp_Val_V_L3L1.Text = Convert_CalcType(DK411_Measurments.V_TR_rms, ConvUintType.Volt_L3L1)

            DK411_Measurments.I_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 12)             'Mains Current
            Lbl_Mains_Val_A_L1.Text = Convert_CalcType(DK411_Measurments.I_R_rms, ConvUintType.Current)
            Lbl_GnrlInp_Val_A_L1.Text = Convert_CalcType(DK411_Measurments.I_R_rms, ConvUintType.Current)
            DK411_Measurments.I_S_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 14)
            Lbl_Mains_Val_A_L2.Text = Convert_CalcType(DK411_Measurments.I_S_rms, ConvUintType.Current_L2)
            Lbl_GnrlInp_Val_A_L2.Text = Convert_CalcType(DK411_Measurments.I_S_rms, ConvUintType.Current_L2)
            DK411_Measurments.I_T_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 16)
            Lbl_Mains_Val_A_L3.Text = Convert_CalcType(DK411_Measurments.I_T_rms, ConvUintType.Current_L3)
            Lbl_GnrlInp_Val_A_L3.Text = Convert_CalcType(DK411_Measurments.I_T_rms, ConvUintType.Current_L3)
            ' Offsets 67 and 65 are two-register values read after the phase values, and they feed
            ' only the average labels on the Mains tab.
            DK411_Measurments.I_NM_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 67)
            Lbl_Mains_Val_I_CurrAvg.Text = Convert_CalcType(DK411_Measurments.I_NM_rms, ConvUintType.kAmpere)
            DK411_Measurments.V_R_rms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 65)
            Lbl_Mains_Val_V_Vavg.Text = Convert_CalcType(DK411_Measurments.V_R_rms, ConvUintType.Volt)

            ' Imbalances and frequency are single registers at 62, 63 and 48, decoded with the
            ' Int16 converter, unlike the two-register voltages and currents above.
            DK411_Measurments.VoltImb = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 62)
            Lbl_Mains_Val_VoltImb.Text = Convert_CalcType(DK411_Measurments.VoltImb, ConvUintType.Value_dig1)
            DK411_Measurments.CurrImb = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 63)
            Lbl_Mains_Val_CurrImb.Text = Convert_CalcType(DK411_Measurments.CurrImb, ConvUintType.Value_dig1)
            DK411_Measurments.MainFreq = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 48)
            Lbl_Mains_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, ConvUintType.Hertz)
            Lbl_GnrlInp_Val_Hz_NA.Text = Convert_CalcType(DK411_Measurments.MainFreq, ConvUintType.Hertz)
            'Total Aktive Power 
            'P-phase R
            DK411_Measurments.P_R = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 20)
            ' Active, reactive and apparent powers come through the Int32 converter from register
            ' pairs at offsets 20 to 42. Each group of four runs phase R, S, T and then the total.
            Lbl_Mains_Val_kW_L1.Text = Convert_CalcType(DK411_Measurments.P_R, ConvUintType.kWatt)
            'P-phase S
            DK411_Measurments.P_S = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 22)
            Lbl_Mains_Val_kW_L2.Text = Convert_CalcType(DK411_Measurments.P_S, ConvUintType.kWatt_L2)
            'P-phase T
            DK411_Measurments.P_T = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 24)
            Lbl_Mains_Val_kW_L3.Text = Convert_CalcType(DK411_Measurments.P_T, ConvUintType.kWatt_L3)
            'total P
            DK411_Measurments.MainTotalP = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 26)
            Lbl_Mains_Val_kW_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalP, ConvUintType.kWatt_Tot)
            Lbl_GnrlInp_Val_kW_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalP, ConvUintType.kWatt_Tot)
            'Total Reactive Power
            'Q-phase R
            DK411_Measurments.Q_R = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 28)
            Lbl_Mains_Val_kVAr_L1.Text = Convert_CalcType(DK411_Measurments.Q_R, ConvUintType.kVAr)
            'Q-phase S
            DK411_Measurments.Q_S = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 30)
            Lbl_Mains_Val_kVAr_L2.Text = Convert_CalcType(DK411_Measurments.Q_S, ConvUintType.kVAr_L2)
            'Q-phase T
            DK411_Measurments.Q_T = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 32)
            Lbl_Mains_Val_kVAr_L3.Text = Convert_CalcType(DK411_Measurments.Q_T, ConvUintType.kVAr_L3)
            'total Q
            DK411_Measurments.MainTotalQ = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 34)
            Lbl_Mains_Val_kVAr_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalQ, ConvUintType.kVAr_Tot)
            Lbl_GnrlInp_Val_kVAr_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalQ, ConvUintType.kVAr_Tot)
            'S-phase R
            DK411_Measurments.S_R = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 36)
            Lbl_Mains_Val_kVA_L1.Text = Convert_CalcType(DK411_Measurments.S_R, ConvUintType.kVA)
            'S-phase S
            DK411_Measurments.S_S = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 38)
            Lbl_Mains_Val_kVA_L2.Text = Convert_CalcType(DK411_Measurments.S_S, ConvUintType.kVA_L2)
            'S-phase T
            DK411_Measurments.S_T = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 40)
            Lbl_Mains_Val_kVA_L3.Text = Convert_CalcType(DK411_Measurments.S_T, ConvUintType.kVA_L3)
            'total S
            DK411_Measurments.MainTotalS = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 42)
            Lbl_Mains_Val_kVA_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalS, ConvUintType.kVA_Tot)
            Lbl_GnrlInp_Val_kVA_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalS, ConvUintType.kVA_Tot)

            ' Power factors are one register each at 44 to 47, just before the frequency at 48.
            DK411_Measurments.CosR = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 44)
            Lbl_Mains_Val_Pf_L1.Text = Convert_CalcType(DK411_Measurments.CosR, ConvUintType.Cos)
            DK411_Measurments.CosS = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 45)
            Lbl_Mains_Val_Pf_L2.Text = Convert_CalcType(DK411_Measurments.CosS, ConvUintType.Cos_L2)
            DK411_Measurments.CosT = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 46)
            Lbl_Mains_Val_Pf_L3.Text = Convert_CalcType(DK411_Measurments.CosT, ConvUintType.Cos_L3)
            DK411_Measurments.MainTotalCos = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 47)
            Lbl_Mains_Val_Pf_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalCos, ConvUintType.Cos_Tot)
            Lbl_GnrlMains_Val_Pf_Tot.Text = Convert_CalcType(DK411_Measurments.MainTotalCos, ConvUintType.Cos_Tot)
            ' Temperature/pressure analog inputs
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBRdRegBuf.Length)
            ' The second block, 17 registers from 10452, is cleared and read only after the mains
            ' data succeeded. Temperatures and pressures are interleaved within it.
            SetMBVars(10452, 17, 1)
            read_ret = Glb_ReadHoldingRegister()
            If read_ret = 1 Then
                ' SensT is reused as a scratch field for every temperature, so after this block it
                ' holds only the offset-13 value.
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 0)
                Lbl_Mains_Val_C_T1.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T1.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 1)
                Lbl_Mains_Val_C_T2.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T2.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 2)
                Lbl_Mains_Val_C_T3.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T3.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 3)
                Lbl_Mains_Val_C_T4.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T4.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                ' Offset 7 feeds the fifth temperature, which appears on the Mains tab only.
                ' Offsets 4 to 6 between it and T4 are the pressures decoded further down.
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 7)
                Lbl_Mains_Val_C_T5.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)

                ' Offsets 8 to 13 feed the paired temperature labels in the order T1_T2, T1_T3,
                ' T2_T3, T1_T4, T2_T4, T3_T4. The value at offset 13 has no general-input label.
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 8)
                Lbl_Mains_Val_C_T1_T2.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T12.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 9)
                Lbl_Mains_Val_C_T1_T3.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T13.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 10)
                Lbl_Mains_Val_C_T2_T3.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T23.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)

                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 11)
                Lbl_Mains_Val_C_T1_T4.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T14.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 12)
                Lbl_Mains_Val_C_T2_T4.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                Lbl_GnrlInp_Val_C_T24.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)
                DK411_Measurments.SensT = Convert_MBUShortShort(MBRdRegBuf, 13)
                Lbl_Mains_Val_C_T3_T4.Text = Convert_CalcType(DK411_Measurments.SensT, ConvUintType.Temperatur)


                ' Pressures use the Int16 converter: single sensors at 4 to 6 and paired values at
                ' 14 to 16, the last registers of the block. SensP is reused as scratch in the
                ' same way as SensT.
                DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 4)
                Lbl_Mains_Val_B_P1.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                Lbl_GnrlInp_Val_B_P1.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 5)
                Lbl_Mains_Val_B_P2.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                Lbl_GnrlInp_Val_B_P2.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 6)
                Lbl_Mains_Val_B_P3.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                Lbl_GnrlInp_Val_B_P3.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)

                DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 14)
                Lbl_Mains_Val_B_P1_P2.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                Lbl_GnrlInp_Val_B_P12.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 15)
                Lbl_Mains_Val_B_P1_P3.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                Lbl_GnrlInp_Val_B_P13.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                DK411_Measurments.SensP = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 16)
                Lbl_Mains_Val_B_P2_P3.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)
                Lbl_GnrlInp_Val_B_P23.Text = Convert_CalcType(DK411_Measurments.SensP, ConvUintType.Bar)

            End If
            'DK70_Counters
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBRdRegBuf.Length)
            ' The third block, 20 registers from 10589, holds nine two-register counters at
            ' offsets 0 to 16. It is read only when the mains block succeeded.
            SetMBVars(10589, 20, 1)
            read_ret = Glb_ReadHoldingRegister()
            If read_ret = 1 Then
                With DK70_Counters
                    ' The fields are filled in a different order from the register layout, which
                    ' starts with RunHour at 0 and LoadHour at 2, followed by the five service
                    ' counters at 4 to 12.
                    .ServiceA = Convert_MBUshortToInt32(MBVariable.MBRdRegBuf, 4)
                    .ServiceB = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6)
                    .ServiceC = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8)
                    .ServiceD = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 10)
                    .ServiceE = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 12)
                    .RunHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0)
                    .LoadHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2)
                    .MotorStrtHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 14)
                    .FanStrtHour = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 16)
                End With
                ' Counter controls are refreshed only after a successful read, from the values
                ' just stored in DK70_Counters.
                Update_CounterValues()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Formats every DK70_Counters field into its counter control using the same empty text
    ''' argument. It relies on Read_MeasurmentsAndCounters having filled the structure first; before
    ''' that, it shows whatever the fields already hold.
    ''' </summary>
    Private Sub Update_CounterValues()
        UsrCnt_ServiceA.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.ServiceA, "", 1, 0, 1)
        UsrCnt_ServiceB.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.ServiceB, "", 1, 0, 1)
        UsrCnt_ServiceC.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.ServiceC, "", 1, 0, 1)
        UsrCnt_ServiceD.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.ServiceD, "", 1, 0, 1)
        UsrCnt_ServiceE.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.ServiceE, "", 1, 0, 1)
        UsrCnt_RunHour.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.RunHour, "", 1, 0, 1)
        UsrCnt_LoadHour.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.LoadHour, "", 1, 0, 1)
        ' The two start counters pass 0 as the third argument where the hour and service counters
        ' pass 1; that is the only difference from the lines above.
        UsrCnt_MotorStrHour.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.MotorStrtHour, "", 0, 0, 1)
        UsrCnt_FanStrHour.CounterValue = Convert_CalcTypeWithArgs(DK70_Counters.FanStrtHour, "", 0, 0, 1)
    End Sub
    ''' <summary>
    ''' Reads the event block and fills the alarm and warning detail labels. It then builds a
    ''' summary text for the general page, with an icon and text colour that signal whether anything
    ''' is active.
    ''' </summary>
    Private Sub Read_Alarms()
        Dim resp_temp As String
        Dim read_ret As Integer
        Dim tem_32 As UInt64
        Dim tem_16 As UInt16
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBRdRegBuf.Length)
        ' Reads 19 registers from 10433: the alarm value starts at offset 0, the warning value at
        ' offset 4, and the input-alarm bits sit alone at offset 18.
        SetMBVars(10433, 19, 1)
        read_ret = Glb_ReadHoldingRegister()
        If read_ret = 1 Then
            tem_32 = Convert_MBUshortToUint64(MBVariable.MBRdRegBuf, 0)                'Alarm
            ' Register 18 is used raw as a 16-bit value, with no converter.
            tem_16 = MBVariable.MBRdRegBuf(18)
            ' The two resolved texts are joined with a line break. When both are empty, the label
            ' holds exactly vbNewLine, which the check further down treats as no alarm.
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(tem_32) + vbNewLine + Resolve_EventInputAlarm(tem_16)
            tem_32 = Convert_MBUshortToUint64(MBVariable.MBRdRegBuf, 4)                'Warnning
            Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(tem_32)
        End If
        ' The summary is rebuilt from the label text rather than from the read result. After a
        ' failed read it therefore repeats the previous alarms and warnings.
        resp_temp = ""
        ' alrm
        If Lbl_Alarm_Val_Alarm.Text.Length <> 0 And Lbl_Alarm_Val_Alarm.Text <> vbNewLine Then
            ' A non-empty alarm section comes first under a ShutDown heading, followed by a blank
            ' line that separates it from any warning section.
            resp_temp = "ShutDown:" + vbNewLine
            resp_temp = resp_temp + Lbl_Alarm_Val_Alarm.Text + vbNewLine
            resp_temp = resp_temp + vbNewLine
        End If
        ' wrn
        If Lbl_Alarm_Val_Wrn.Text.Length <> 0 And Lbl_Alarm_Val_Wrn.Text <> vbNewLine Then
            ' Warnings are appended after any shutdown section. The vbNewLine-only test above
            ' keeps an empty result out of the summary.
            resp_temp = resp_temp + "Warning:" + vbNewLine
            resp_temp = resp_temp + Lbl_Alarm_Val_Wrn.Text + vbNewLine
        End If
        ' An empty summary means neither section was added, so it shows NoAlarm, AlrmImg(0) and
        ' black text; otherwise it shows AlrmImg(1) and red text. Example: a warning with no alarm
        ' gives "Warning:", the warning text and a red heading.
        If resp_temp.Length = 0 Then
            resp_temp = resp_temp + "NoAlarm"
            PctrBx_AlrmIcn.BackgroundImage = AlrmImg(0)
            Lbl_Gnrl_Alrms.ForeColor = Color.Black
        Else
            PctrBx_AlrmIcn.BackgroundImage = AlrmImg(1)
            Lbl_Gnrl_Alrms.ForeColor = Color.Red
        End If
        Lbl_Gnrl_Alarm_Val.Text = resp_temp
    End Sub
    ''' <summary>
    ''' Reads seven registers from 5120 and shows offsets 4, 5 and 6 as hour, minute and second.
    ''' Offsets 0 to 3 are read but not displayed.
    ''' </summary>
    Private Sub Read_RTC()
        Dim read_ret As Integer
        Try
            Dim read_errors(6) As UShort
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBRdRegBuf.Length)            'clear global source buffer (use feedback parameter as source)
            SetMBVars(5120, 7, 1)          'get data until the selected address
            read_ret = Glb_ReadHoldingRegister()
            If read_ret = 1 Then
                ' Values are shown as plain decimal with no padding, so a register holding 7 shows
                ' as 7, not 07.
                Lbl_Time_Val_Hour.Text = MBRdRegBuf(4).ToString
                Lbl_Time_Val_Min.Text = MBRdRegBuf(5).ToString
                Lbl_Time_Val_Sec.Text = MBRdRegBuf(6).ToString
            End If
        Catch ex As Exception
            ' Errors are reported only when EXCEPTION_MSG_PERMISSION is set. Otherwise they are swallowed and the
            ' time labels keep their last values.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show(ex.Message + vbNewLine + "frmGlobalMain_411\Read_RTC()", MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Names the eight input and eight output labels from function codes in DK411_ConfigBuffer.
    ''' Input codes sit at even indexes 1284 to 1298 and output codes at 1372 to 1386, one per
    ''' channel.
    ''' </summary>
    Private Sub UpdateIOList()
        ' Codes 0 to 7 take a name stored in the configuration buffer itself, starting at 1630
        ' with length argument 22 for input 1. Larger codes index the fixed input-function table.
        ' Example: code 3 shows the stored text, and code 12 shows strDK70_InputFunctions(12) when
        ' the table has more than 12 entries. A code at or beyond the table length leaves the
        ' label as it was.
        If DK411_ConfigBuffer(1284) > -1 And DK411_ConfigBuffer(1284) < 8 Then
            Lbl_Input_fnc_1.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 1630, 22)
        ElseIf DK411_ConfigBuffer(1284) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_1.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1284))
        End If
        If DK411_ConfigBuffer(1286) > -1 And DK411_ConfigBuffer(1286) < 8 Then
            Lbl_Input_fnc_2.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 1756, 22)
        ElseIf DK411_ConfigBuffer(1286) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_2.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1286))
        End If
        If DK411_ConfigBuffer(1288) > -1 And DK411_ConfigBuffer(1288) < 8 Then
            Lbl_Input_fnc_3.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 1886, 22)
        ElseIf DK411_ConfigBuffer(1288) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_3.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1288))
        End If

        If DK411_ConfigBuffer(1290) > -1 And DK411_ConfigBuffer(1290) < 8 Then
            ' From input 4 on, the length argument for the stored name is 21 instead of 22.
            Lbl_Input_fnc_4.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 2012, 21)
        ElseIf DK411_ConfigBuffer(1290) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_4.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1290))
        End If

        If DK411_ConfigBuffer(1292) > -1 And DK411_ConfigBuffer(1292) < 8 Then
            Lbl_Input_fnc_5.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 2142, 21)
        ElseIf DK411_ConfigBuffer(1292) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_5.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1292))
        End If
        If DK411_ConfigBuffer(1294) > -1 And DK411_ConfigBuffer(1294) < 8 Then
            Lbl_Input_fnc_6.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 2268, 21)
        ElseIf DK411_ConfigBuffer(1294) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_6.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1294))
        End If
        If DK411_ConfigBuffer(1296) > -1 And DK411_ConfigBuffer(1296) < 8 Then
            Lbl_Input_fnc_7.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 2398, 21)
        ElseIf DK411_ConfigBuffer(1296) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_7.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1296))
        End If
        If DK411_ConfigBuffer(1298) > -1 And DK411_ConfigBuffer(1298) < 8 Then
            Lbl_Input_fnc_8.Text = GetCharArrayFromBuffer(DK411_ConfigBuffer, 2524, 21)
        ElseIf DK411_ConfigBuffer(1298) < strDK70_InputFunctions.Length Then
            Lbl_Input_fnc_8.Text = strDK70_InputFunctions(DK411_ConfigBuffer(1298))
        End If

        ' Outputs have no stored names. A code outside the output table leaves the label with its
        ' previous text.
        If DK411_ConfigBuffer(1372) > -1 And DK411_ConfigBuffer(1372) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_1.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1372))
        End If
        If DK411_ConfigBuffer(1374) > -1 And DK411_ConfigBuffer(1374) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_2.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1374))
        End If
        If DK411_ConfigBuffer(1376) > -1 And DK411_ConfigBuffer(1376) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_3.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1376))
        End If
        If DK411_ConfigBuffer(1378) > -1 And DK411_ConfigBuffer(1378) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_4.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1378))
        End If
        If DK411_ConfigBuffer(1380) > -1 And DK411_ConfigBuffer(1380) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_5.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1380))
        End If
        If DK411_ConfigBuffer(1382) > -1 And DK411_ConfigBuffer(1382) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_6.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1382))
        End If
        If DK411_ConfigBuffer(1384) > -1 And DK411_ConfigBuffer(1384) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_7.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1384))
        End If
        If DK411_ConfigBuffer(1386) > -1 And DK411_ConfigBuffer(1386) < strDK70_OutputFunctions.Length Then
            Lbl_Output_fnc_8.Text = strDK70_OutputFunctions(DK411_ConfigBuffer(1386))
        End If

    End Sub

End Class
End Namespace
