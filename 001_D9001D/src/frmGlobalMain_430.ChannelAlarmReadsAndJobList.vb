' Polls an instrument and refreshes this form's channel, alarm and warning labels, driven by a
' timer-run job list. Each Tmr_Scada tick pauses the timer and lets ApplicationJobList run every
' queued job in list order, dispatching on its numeric ID, and then count down and remove finished
' or flagged jobs. AddJob and RemoveJob change the queue between ticks; removal only sets a flag,
' so the list is changed only at the end of a pass. Every register read follows one order: clear
' the shared MBRdRegBuf, call SetMBVars, call Glb_ReadHoldingRegister, and decode only when it
' returns 1. Each 32-bit value is built from two consecutive 16-bit buffer entries, and
' Convert_CalcTypeWithArgs formats a scaled integer with a unit.
Imports System.IO.File
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Drawing.Drawing2D
Imports System.Deployment
Imports System.Math
Imports System.TimeSpan
Imports DK


Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Read Instruments Current Values"
    ''' <summary>
    ''' Fills 120 labels from a single read. They form four blocks of 30 channels, and each value
    ''' takes two buffer entries, so channel n of a block sits at base + 2*(n-1). The bases are 0
    ''' for Pi (W_FSK4_CGPC), 60 for Qc (W_FSK4_QC), 128 for dI (RAWDATA) and 188 for dP (PRESSURE).
    ''' For example, channel 7 of dP is read from 188 + 12 = 200. Entries 120 through 127 are not
    ''' read by this method.
    ''' </summary>
    Private Sub Read_ChannelCnts()
        Dim ui32Value1 As UInt32
        Dim ui32Value2 As UInt32
        Dim ui32CalcValue As UInt32
        Dim ui32Value As UInt32

        Try
            ' MBRdRegBuf is shared by every read in this class, so clearing it first makes any
            ' entry the read does not fill decode as zero instead of as data left by an earlier
            ' read.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

            ' The settings made here are used by the read call on the next line, so the two calls
            ' must stay together and in this order.
            SetMBVars(&H3000, 16, 16)
            Dim returnValue As Integer = MBVariable.Glb_ReadHoldingRegister()

            ' Labels change only when the read returns 1; on any other result every label keeps
            ' the text it already had.
            If returnValue = 1 Then
                ' The Pi block runs from offset 0 for channel 1 to offset 58 for channel 30,
                ' advancing by 2 per channel.
                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                Lbl_Chn1_Pi01_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 2)
                Lbl_Chn2_Pi02_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 4)
                Lbl_Chn3_Pi03_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 6)
                Lbl_Chn4_Pi04_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 8)
                Lbl_Chn5_Pi05_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 10)
                Lbl_Chn6_Pi06_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 12)
                Lbl_Chn7_Pi07_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 14)
                Lbl_Chn8_Pi08_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 16)
                Lbl_Chn9_Pi09_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 18)
                Lbl_Chn10_Pi10_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 20)
                Lbl_Chn11_Pi11_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 22)
                Lbl_Chn12_Pi12_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 24)
                Lbl_Chn13_Pi13_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 26)
                Lbl_Chn14_Pi14_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 28)
                Lbl_Chn15_Pi15_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 30)
                Lbl_Chn16_Pi16_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 32)
                Lbl_Chn17_Pi17_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 34)
                Lbl_Chn18_Pi18_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 36)
                Lbl_Chn19_Pi19_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 38)
                Lbl_Chn20_Pi20_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 40)
                Lbl_Chn21_Pi21_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 42)
                Lbl_Chn22_Pi22_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 44)
                Lbl_Chn23_Pi23_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 46)
                Lbl_Chn24_Pi24_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 48)
                Lbl_Chn25_Pi25_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 50)
                Lbl_Chn26_Pi26_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 52)
                Lbl_Chn27_Pi27_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 54)
                Lbl_Chn28_Pi28_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 56)
                Lbl_Chn29_Pi29_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)

                ui32Value = Convert_MBUshortToUint32(MBRdRegBuf, 58)
                Lbl_Chn30_Pi30_Val.Text = Convert_CalcType(ui32Value, VARRANGE.W_FSK4_CGPC)
                '////////////////////////////////////////////////////////////////////////////////

                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 60)
                ' The Qc block starts right after the 30 Pi values (30 x 2 = 60) and ends with
                ' channel 30 at offset 118.
                Lbl_Chn1_Qc01_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 62)
                Lbl_Chn2_Qc02_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 64)
                Lbl_Chn3_Qc03_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 66)
                Lbl_Chn4_Qc04_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 68)
                Lbl_Chn5_Qc05_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 70)
                Lbl_Chn6_Qc06_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 72)
                Lbl_Chn7_Qc07_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 74)
                Lbl_Chn8_Qc08_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 76)
                Lbl_Chn9_Qc09_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 78)
                Lbl_Chn10_Qc10_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 80)
                Lbl_Chn11_Qc11_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 82)
                Lbl_Chn12_Qc12_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 84)
                Lbl_Chn13_Qc13_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 86)
                Lbl_Chn14_Qc14_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 88)
                Lbl_Chn15_Qc15_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 90)
                Lbl_Chn16_Qc16_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 92)
                Lbl_Chn17_Qc17_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 94)
                Lbl_Chn18_Qc18_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 96)
                Lbl_Chn19_Qc19_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 98)
                Lbl_Chn20_Qc20_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 100)
                Lbl_Chn21_Qc21_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 102)
                Lbl_Chn22_Qc22_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 104)
                Lbl_Chn23_Qc23_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 106)
                Lbl_Chn24_Qc24_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 108)
                Lbl_Chn25_Qc25_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 110)
                Lbl_Chn26_Qc26_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 112)
                Lbl_Chn27_Qc27_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 114)
                Lbl_Chn28_Qc28_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 116)
                Lbl_Chn29_Qc29_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)


                ui32CalcValue = Convert_MBUshortToUint32(MBRdRegBuf, 118)
                Lbl_Chn30_Qc30_Val.Text = Convert_CalcType(ui32CalcValue, VARRANGE.W_FSK4_QC)
                '////////////////////////////////////////////////////////////////////////////////

                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 128)
                ' The dI block starts at 128, not at 120 where the Qc block ends, so the four
                ' 32-bit values at 120 through 127 are skipped; channel 30 is at 186.
                Lbl_Chn1_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 130)
                Lbl_Chn2_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 132)
                Lbl_Chn3_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 134)
                Lbl_Chn4_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 136)
                Lbl_Chn5_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 138)
                Lbl_Chn6_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 140)
                Lbl_Chn7_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 142)
                Lbl_Chn8_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 144)
                Lbl_Chn9_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 146)
                Lbl_Chn10_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 148)
                Lbl_Chn11_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 150)
                Lbl_Chn12_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 152)
                Lbl_Chn13_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 154)
                Lbl_Chn14_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 156)
                Lbl_Chn15_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 158)
                Lbl_Chn16_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 160)
                Lbl_Chn17_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 162)
                Lbl_Chn18_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 164)
                Lbl_Chn19_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 166)
                Lbl_Chn20_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 168)
                Lbl_Chn21_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 170)
                Lbl_Chn22_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 172)
                Lbl_Chn23_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 174)
                Lbl_Chn24_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 176)
                Lbl_Chn25_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 178)
                Lbl_Chn26_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 180)
                Lbl_Chn27_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 182)
                Lbl_Chn28_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 184)
                Lbl_Chn29_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)


                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 186)
                Lbl_Chn30_dI_Val.Text = Convert_CalcType(ui32Value1, VARRANGE.RAWDATA)
                '////////////////////////////////////////////////////////////////////////////////


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 188)
                ' The dP block follows dI directly (128 + 30 x 2 = 188), and its channel 30 at
                ' offset 246 is the last value this method decodes.
                Lbl_Chn1_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 190)
                Lbl_Chn2_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 192)
                Lbl_Chn3_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 194)
                Lbl_Chn4_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 196)
                Lbl_Chn5_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 198)
                Lbl_Chn6_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 200)
                Lbl_Chn7_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 202)
                Lbl_Chn8_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 204)
                Lbl_Chn9_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 206)
                Lbl_Chn10_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 208)
                Lbl_Chn11_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 210)
                Lbl_Chn12_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 212)
                Lbl_Chn13_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 214)
                Lbl_Chn14_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 216)
                Lbl_Chn15_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 218)
                Lbl_Chn16_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 220)
                Lbl_Chn17_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 222)
                Lbl_Chn18_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 224)
                Lbl_Chn19_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 226)
                Lbl_Chn20_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 228)
                Lbl_Chn21_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 230)
                Lbl_Chn22_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 232)
                Lbl_Chn23_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 234)
                Lbl_Chn24_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 236)
                Lbl_Chn25_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 238)
                Lbl_Chn26_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 240)
                Lbl_Chn27_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 242)
                Lbl_Chn28_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 244)
                Lbl_Chn29_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)


                ui32Value2 = Convert_MBUshortToUint32(MBRdRegBuf, 246)
                Lbl_Chn30_dP_Val.Text = Convert_CalcType(ui32Value2, VARRANGE.PRESSURE)
            End If
        Catch ex As Exception
            ' The condition 1 = 0 is never true, so the message box never appears. An exception
            ' ends the refresh silently, and labels after the failing one keep their previous
            ' text.
            If 1 = 0 Then
                MessageBox.Show("frmGlobalMain_430/Read_ChannelCnts() -->" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Performs two reads in sequence. The first returns 18 entries, nine 32-bit words: the word at
    ''' 0 is decoded as the event alarm, and the words at 2 through 16 are decoded as eight channel
    ''' alarms named by str430_Alarms_Channels. The second read returns 2 entries, one word, decoded
    ''' as the event warning. The alarm and warning labels are updated independently of each other.
    ''' </summary>
    Private Sub Read_Alarms()
        Try
            'Read Event Alarms:
            Dim ReturnValue As Integer
            Dim ui32Value1 As UInt32
            ' The declared upper bound is 7, which gives eight elements, matching the eight words
            ' that follow the event word in the 18-entry read.
            Dim ui32Value2() As UInt32 = New UInt32(7) {}

            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(22351, 18, 1)  ' Read Event Alarms 
            ReturnValue = Glb_ReadHoldingRegister()
            If ReturnValue = 1 Then

                ui32Value1 = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                For i = 0 To ui32Value2.Length - 1
                    ' The offset i*2+2 skips the event word at 0: i = 0 reads from entry 2, and i
                    ' = 7 reads from entry 16, the last pair of the 18 entries.
                    ui32Value2(i) = Convert_MBUshortToUint32(MBRdRegBuf, i * 2 + 2)
                Next

                ' The label is first replaced and then appended to, so the text is rebuilt on
                ' every call instead of growing across ticks. str430_Alarms_Channels needs at
                ' least eight entries, because index i supplies the name for word i.
                Me.Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(ui32Value1)
                For i = 0 To ui32Value2.Length - 1
                    Me.Lbl_Alarm_Val_Alarm.Text += Resolve_ChannelAlarm(ui32Value2(i), str430_Alarms_Channels(i))
                Next
            End If
            ' The buffer is cleared again because it still holds the alarm data. The warning read
            ' runs even when the alarm read did not return 1.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(22349, 2, 1) ' Read Event Warnings 
            ReturnValue = Glb_ReadHoldingRegister()

            If ReturnValue = 1 Then
                'Extraction of the Warning 
                Dim ui32Value3 As UInt32
                ui32Value3 = Convert_MBUshortToUint32(MBRdRegBuf, 0)
                Me.Lbl_Alarm_Val_Wrn.Text = Resolve_EventWarning(ui32Value3)
            End If

        Catch ex As Exception
            ' As in Read_ChannelCnts, this condition is never true, so errors in either read are
            ' dropped without any message.
            If 1 = 0 Then
                MessageBox.Show("frmGlobalMain_430/Read_Alarms() -->" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region

#Region "Tick Scada Subrutin"
  ''' <summary>
  ''' The timer is switched off while the job list runs, so slow reads inside the jobs are not
  ''' overlapped by the next interval. Afterwards it is set back to the state captured on entry,
  ''' which means any change a job makes to Tmr_Scada.Enabled during the pass is overwritten.
  ''' </summary>
  Private Sub Tmr_Scada_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Scada.Tick
    Dim EnableAgain As Boolean = Tmr_Scada.Enabled
    Tmr_Scada.Enabled = False
    Call ApplicationJobList()
    Tmr_Scada.Enabled = EnableAgain
  End Sub
#End Region

#Region "Application Job List"
  ''' <summary>
  ''' Processes JobList in two passes and then a removal step. The first pass runs each job that is
  ''' not flagged for removal, in list order, and does nothing for IDs it does not recognise. The
  ''' second pass settles each job: a non-RunAlways job whose RunCount is 1 is removed, a flagged
  ''' job is removed, and any other job has RunCount decremented. RunAlways jobs are decremented
  ''' too, but their count is never tested.
  ''' </summary>
  Private Sub ApplicationJobList()
    Try

      ' Indices are collected in ascending order during the second pass so that removal can happen
      ' afterwards, when no loop is walking the list.
      Dim CancelJobList As IList(Of Integer) = New List(Of Integer)
      Dim i, ID As Integer

      If JobList.Count > 0 Then
        For i = 0 To JobList.Count - 1
          If Not JobList(i).RemoveFlag Then
            Select Case JobList(i).ID
              ' Job 1 runs three reads in a fixed order. Each read refills the shared buffer, so
              ' their order decides which read's data the buffer holds at each step.
              Case 2  ' Read Datas
                Read_Calculations()
              Case 1  ' Read Datas
                Read_Measurements()
                Read_ChannelCnts()
                Read_Alarms()
              ' Jobs run in the order they were added, not by ID, so if jobs 5 and 7 are both
              ' queued, whichever was added first runs first on each tick.
              Case 5  ' DoRecording
                Read_FlashDataLogFromDevice()
              Case 7  ' SaveDataLogAll
                Write_FlashDataLogToFile()
            End Select
          End If
        Next
        For i = 0 To JobList.Count - 1
          ' Worked example: after AddJob(5, 3, False), tick 1 runs the job and RunCount goes 3 to
          ' 2, tick 2 runs it and RunCount goes 2 to 1, and tick 3 runs it, finds 1 - 1 = 0 and
          ' removes it, so the job ran exactly three times. A non-RunAlways job added with
          ' RunCount 0 goes to -1, -2 and so on, never meets this test, and keeps running until
          ' RemoveJob flags it.
          If JobList(i).RunAlways = False And JobList(i).RunCount - 1 = 0 Then
            CancelJobList.Add(i)
          Else
            ' Flagged jobs were already skipped in the first pass, so a job flagged by RemoveJob
            ' is dropped on the next tick without running again.
            If JobList(i).RemoveFlag Then
              CancelJobList.Add(i)
            Else
              JobList(i).RunCount -= 1
            End If
          End If
        Next

        ' Removing from the highest collected index down keeps the lower indices valid. With
        ' cancels at 1 and 3, removing 3 first leaves item 1 in place, whereas removing 1 first
        ' would shift the old item 3 to index 2.
        For ID = CancelJobList.Count - 1 To 0 Step -1
          JobList.RemoveAt(CancelJobList(ID))
        Next
      End If
    Catch ex As Exception
      ' An exception that reaches this handler ends the pass at that point. Later jobs do not run,
      ' no counts are decremented and nothing is removed on this tick, and the never-true
      ' condition keeps the error silent.
      If 1 = 0 Then
        MessageBox.Show("frmGlobalMain_430/ApplicationJobList() -->" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Flags only the first entry whose ID matches; an ID that is not in the list is ignored. The
  ''' entry is actually removed in the next ApplicationJobList pass, so the list is never shortened
  ''' while a pass is walking it.
  ''' </summary>
  Private Sub RemoveJob(ByVal Job As Integer)
    For Each mData In JobList
      If mData.ID = Job Then
        mData.RemoveFlag = True
        Exit Sub
      End If
    Next
  End Sub

  ''' <summary>
  ''' Keeps at most one entry per ID. A new ID gets an entry with the given counts, appended at the
  ''' end, so it runs after the jobs already queued. For an existing ID, RunCount and RunAlways are
  ''' left unchanged and only a pending removal is cancelled. Example: AddJob(1, 5, False), then
  ''' RemoveJob(1), then AddJob(1, 10, True) before the next tick leaves one job 1 with RunCount 5,
  ''' RunAlways False and RemoveFlag cleared.
  ''' </summary>
  Private Sub AddJob(ByVal Job As Integer, ByVal runCount As Integer, ByVal runAlways As Boolean)
    '  check job to added before
    Dim StoredData As frmGlobalMain_430.JobToDo = Check_IsJobAddedBefore(Job)
    Dim YeniData As frmGlobalMain_430.JobToDo
    If IsNothing(StoredData) Then
      YeniData = New JobToDo
      YeniData.ID = Job
      YeniData.RunCount = runCount
      YeniData.RunAlways = runAlways
      JobList.Add(YeniData)
    Else : If StoredData.RemoveFlag Then
        StoredData.RemoveFlag = False
      End If
    End If
  End Sub

  ''' <summary>
  ''' Scans the list in order and returns the first entry with jobID, or Nothing when the list is
  ''' empty or has no match. AddJob relies on Nothing to decide whether to create a new entry.
  ''' </summary>
  Private Function Check_IsJobAddedBefore(ByVal jobID As Integer) As frmGlobalMain_430.JobToDo
    If JobList.Count > 0 Then
      Dim data As frmGlobalMain_430.JobToDo
      For Each data In JobList
        If data.ID = jobID Then Return data
      Next
    End If
    Return Nothing
  End Function

#End Region


#Region "Convert Value"
  ''' <summary>
  ''' Clears the lowest Dont_Wr bits of Value, divides by 10 to the power Dot_Pos, and appends unit.
  ''' Example: Value 1237, Dont_Wr 2, Dot_Pos 2 and unit "V" give 1237 And &amp;HFFFFFFFC = 1236,
  ''' then 1236 / 100 = 12.36, so the result is "12.36V".
  ''' </summary>
  Private Function Convert_CalcTypeWithArgs(ByVal Value As Int32, ByVal unit As String, ByVal Dot_Pos As Integer, ByVal Dont_Wr As Integer) As String
    Dim lcRtnStr As String
    Dim calc As Double
    Dim convValue As Int32

    ' A Dont_Wr outside 1 to 4, including 0, leaves Value untouched. The mask works on the two's
    ' complement form, so negative values round downward: -5 with Dont_Wr 2 becomes -8.
    Select Case Dont_Wr
      Case 1
        ' Each of these hex literals fits in 32 bits and is read as a negative Integer (&HFFFFFFFE
        ' is -2), so the And stays in Int32.
        convValue = Value And &HFFFFFFFE
      Case 2
        convValue = Value And &HFFFFFFFC
      Case 3
        convValue = Value And &HFFFFFFF8
      Case 4
        convValue = Value And &HFFFFFFF0
      Case Else
        convValue = Value
    End Select

    ' A Dot_Pos outside 0 to 4 matches no case, so calc keeps its default of 0 and the result is
    ' "0" followed by unit, whatever Value was.
    Select Case Dot_Pos
      Case 0
        calc = convValue
      Case 1
        calc = convValue / 10
      Case 2
        calc = convValue / 100
      Case 3
        calc = convValue / 1000
      Case 4
        calc = convValue / 10000
    End Select

    ' Double.ToString uses the current culture, so the decimal separator can be a comma. Because
    ' "/" divides as Double, the fractional digits survive: 1236 / 100 gives 12.36, not 12.
    lcRtnStr = calc.ToString + unit
    Convert_CalcTypeWithArgs = lcRtnStr
  End Function
#End Region


End Class
End Namespace
