Imports System.IO
Imports Xunit

' The jobs of the two small libraries: DT_Logo packs a 128x64 picture into the display's byte rows
' and keeps it in a file; the device-language pack compares a device's ID block.
Public Class LibraryTests

    <Fact>
    Public Sub Logo_DarkPixelsArePackedIntoRowsAndSurviveAFile()
        Dim logo As New DT_Logo.DT_Logo
        logo.GLCD_MEMORY.RGB_Hysteresis_Value = 100
        logo.Set_Pixel(5, 10, 20)     ' dark: stored
        logo.Set_Pixel(6, 10, 200)    ' light: dropped
        Dim raw = logo.GLCD_MEMORY.GetMemoryBufferAsSingleArray()
        Assert.Equal(CByte(32), raw(6 * 128 + 5))
        Assert.Equal(CByte(0), raw(6 * 128 + 6))

        Dim file = Path.GetTempFileName()
        Try
            logo.SaveLogo(file)
            Dim other As New DT_Logo.DT_Logo
            other.LoadLogo(file)
            Assert.Equal(CByte(20), other.Get_PixelValue(5, 10))
            Assert.Equal(CByte(32), other.GLCD_MEMORY.MemBuff(6, 5))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub LanguagePack_CompareIDFindsTheFirstDifferingByte()
        Dim pack As New DT_Language_Managment.DT_Device_Lang_Manager.DT_Device_Lang_Block_Data_Pack
        Dim same As New DT_Language_Managment.DT_Device_Lang_Manager.DT_Device_Lang_ID_Block
        pack.ID_Block.ID(3) = 7
        same.ID(3) = 7
        Assert.Equal(1, pack.CompareID(same))
        same.ID(63) = 1
        Assert.Equal(-1, pack.CompareID(same))
    End Sub

End Class
