Namespace D9001D
''' <summary>
''' Upload Logo dialog. The windows create it, show it modally and keep it in MBVariable.FrmLogo.
''' A picked picture is reduced to the device's 128 x 64 one-bit screen in Logo (DT_Logo), whose
''' GLCD_MEMORY.MemBuff (8 byte rows x 128 columns) is what OK sends to the device.
''' </summary>
Public Class frmLogo

    ''' <summary>
    ''' The picked logo. It stays empty until a picture is loaded.
    ''' </summary>
    Public Logo As New Global.DT_Logo.DT_Logo
    Private LogoImage As Bitmap = Nothing

    ''' <summary>
    ''' Reads a picture file, scales it to 128 x 64 and keeps every pixel darker than the threshold.
    ''' </summary>
    Public Sub LoadLogoImage(ByVal FileName As String)
        Using tmpImg As Image = Image.FromFile(FileName)
            LogoImage = New Bitmap(tmpImg, 128, 64)
        End Using
        ConvertLogoImage()
    End Sub

    ''' <summary>
    ''' Builds Logo from LogoImage. DT_Logo's Y counts from the top of the screen as the windows'
    ''' views draw the buffer, so picture row py is Y = py.
    ''' </summary>
    Private Sub ConvertLogoImage()
        Dim px As Integer, py As Integer
        Dim PxClr As Color
        Dim GryVal As Integer

        Logo.GLCD_MEMORY.ClearAllMemory()
        Logo.GLCD_MEMORY.RGB_Hysteresis_Value = CInt(NumUpDwn_Logo_Threshold.Value)
        If LogoImage Is Nothing Then
            DrawLogo()
            Exit Sub
        End If
        For px = 0 To 127
            For py = 0 To 63
                PxClr = LogoImage.GetPixel(px, py)
                GryVal = (CInt(PxClr.R) + CInt(PxClr.G) + CInt(PxClr.B)) \ 3
                ' A transparent pixel is background.
                If PxClr.A < 128 Then GryVal = 255
                Logo.Set_Pixel(CByte(px), CByte(py), CByte(GryVal))
            Next
        Next
        DrawLogo()
    End Sub

    ''' <summary>
    ''' Shows MemBuff itself, so the preview is what would be sent, as the windows' views draw it:
    ''' band p, bit b at row 63 - 8p - b, so band 7 - Y \ 8, bit 7 - Y Mod 8 is row Y.
    ''' </summary>
    Private Sub DrawLogo()
        Dim Prvw As New Bitmap(128, 64)
        Dim px As Integer, Y As Integer
        For px = 0 To 127
            For Y = 0 To 63
                If (Logo.GLCD_MEMORY.MemBuff(7 - (Y \ 8), px) And (128 >> (Y Mod 8))) <> 0 Then
                    Prvw.SetPixel(px, Y, Color.Black)
                Else
                    Prvw.SetPixel(px, Y, Color.White)
                End If
            Next
        Next
        If PicBx_Logo.Image IsNot Nothing Then PicBx_Logo.Image.Dispose()
        PicBx_Logo.Image = Prvw
    End Sub

    Private Sub frmLogo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChangeComponentLanguage()
        DrawLogo()
    End Sub

    Private Sub Btn_Logo_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo_Open.Click
        Try
            If OpnFlDlg_Logo.ShowDialog() = DialogResult.OK Then
                LoadLogoImage(OpnFlDlg_Logo.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub NumUpDwn_Logo_Threshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Logo_Threshold.ValueChanged
        ConvertLogoImage()
    End Sub

    ''' <summary>
    ''' Sends the packed picture to the display buffer of the open device family: 1024 bytes, byte
    ''' 2i the low and 2i+1 the high byte of register i (as the windows pack their byte buffers), in
    ''' 8 blocks of 64 registers. The result shows on the window's status label: Glb_WriteMultiRegister
    ''' puts a failure there (and a box repeats it); a success shows WriteDone.
    ''' </summary>
    Private Sub Btn_Logo_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo_OK.Click
        If MBVariable.ConnectStatus Then
            ' The write pumps messages; a second click must not start a second write.
            Btn_Logo_OK.Enabled = False
            Dim Raw As Byte() = Logo.GLCD_MEMORY.GetMemoryBufferAsSingleArray()
            Dim Addr As UInt16 = ModBusRam.MBRegAddr.GLCDBuffer
            If Application.OpenForms.OfType(Of frmGlobalMain_DK70)().Any() Then Addr = ModBusRam.MBRegAddr.GLCDBufferDK70
            If Application.OpenForms.OfType(Of frmGlobalMain_DK45MKII)().Any() Then Addr = ModBusRam.MBRegAddr.GLCDBufferDK45MKII
            If Application.OpenForms.OfType(Of MainFrm_D470)().Any() Then Addr = ModBusRam.MBRegAddr.GLCDBufferDKM470
            For i As Integer = 0 To 511
                MBVariable.MBWrRegBuf(i) = CUShort(Raw(2 * i)) Or (CUShort(Raw(2 * i + 1)) << 8)
            Next
            MBVariable.SetMBVars(Addr, 64, 8)
            If MBVariable.Glb_WriteMultiRegister() = 1 Then
                MBVariable.StateLabel.Text = MainControlModule.languageDict("WriteDone")
            Else
                MsgBox(MainControlModule.languageDict("WriteToDeviceMsg1") & " " & MBVariable.StateLabel.Text, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
        Else
            MBVariable.StateLabel.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Btn_Logo_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo_Cancel.Click
        Me.Close()
    End Sub

    Private Sub ChangeComponentLanguage()
        Try
            Me.Text = MainControlModule.languageDict("UploadLogo")
            Me.Btn_Logo_OK.Text = MainControlModule.languageDict("OK")
            Me.Btn_Logo_Cancel.Text = MainControlModule.languageDict("Cancel")
        Catch ex As Exception
            If False Then 'setting true will give you an error msg
                MessageBox.Show("frmLogo/ChangeComponentLanguage() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
End Class
End Namespace
