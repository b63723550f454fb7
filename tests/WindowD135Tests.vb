Imports System.IO
Imports D9001D
Imports Xunit

' MainFrm_D135's jobs, run against the device stand-in (type code 53557).
<Collection("Program")>
Public Class WindowD135Tests

    Private Sub Run(ByVal values As String(), ByVal job As Action(Of MainFrm_D135))
        RunOn(53557, values, job)
    End Sub

    <Fact>
    Public Sub Monitoring_ShowsTheMeasurementsAlarmsAndRelay_OnTheMeasurementsPage()
        ' 3500 mBar, -20.5 degrees in signed tenths, 75 %, relay on, temperature alarm on
        Run({"15=3500", "16=65331", "17=75", "18=1", "20=1"},
            Sub(frm)
                Pump(2500)
                Assert.Equal(0!, frm.AquaGaugePressure.Value)          ' the window opens on its parameter page, which does not poll
                frm.TbCntrl_MainsCnfg.SelectedIndex = 0
                WaitUntil(Function() frm.AquaGaugePressure.Value <> 0)
                Assert.Equal(3.5!, frm.AquaGaugePressure.Value)
                Assert.Equal(-20.5!, frm.AquaGaugeTemp.Value)
                Assert.Equal(75!, frm.AquaGaugeOilLevel.Value)
                Assert.Same(PrgStsLedImg(1), frm.PctBx_RelayStts.BackgroundImage)
                Assert.Same(PrgStsLedImg(5), frm.PctBx_TempAlrm.BackgroundImage)
                Assert.Same(PrgStsLedImg(4), frm.PctBx_PressAlrm.BackgroundImage)
                Assert.Same(PrgStsLedImg(4), frm.PctBx_OilLevAlrm.BackgroundImage)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveToFile_OpensAgainOnlineAndOffline()
        Dim file As String = DialogFile("d135_saved.prm")
        IO.File.Delete(file)
        Run({"0=5", "12=900", "13=50"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(90D, frm.NumUpDwn_Temperature.Value)
                frm.NumUpDwn_OilLev.Value = 75
                Assert.Equal("WriteOK", Press(frm.Btn_WrToFile, file))
                Assert.Equal(60, New FileInfo(file).Length)
                frm.NumUpDwn_OilLev.Value = 25
                Assert.Equal("ReadOK!", Press(frm.Btn_RdFrmFile, file))
                Assert.Equal(75D, frm.NumUpDwn_OilLev.Value)
            End Sub)
        Dim conn As New frmMainConnection
        conn.Show()
        Pump(200)
        Answering(file, Sub() conn.btn_Return.PerformClick())
        Dim offline As MainFrm_D135 = Application.OpenForms.OfType(Of MainFrm_D135)().Single()
        Assert.Equal({75D, 90D, 5D}, {offline.NumUpDwn_OilLev.Value, offline.NumUpDwn_Temperature.Value, offline.NumUpDwn_SlvAdr.Value})
        Assert.True(offline.Btn_WrToFile.Enabled)
        offline.Dispose()
        conn.Dispose()
        IO.File.Delete(file)
    End Sub

    ' A negative temperature calibration offset is a signed register: 65531 is -5.
    <Fact>
    Public Sub NegativeTempCalibOffset_IsReadAndWrittenBack()
        Run({"8=65531"},
            Sub(frm)
                Press(frm.Btn_RdFrmDev)
                Assert.Equal(-5D, frm.NumUpDwn_TempCalibOffset.Value)
                frm.NumUpDwn_TempCalibOffset.Value = -7
                Press(frm.Btn_WrToDev)
                Assert.Equal(65529US, Register(8))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadFromFile_RefusesAFileOfAnotherLengthOrChecksum()
        Dim file As String = DialogFile("d135_bad.prm")
        Run({},
            Sub(frm)
                frm.NumUpDwn_OilLev.Value = 50
                IO.File.WriteAllBytes(file, New Byte(61) {})
                Assert.Equal("Fileiswrongorcorrupt!", Press(frm.Btn_RdFrmFile, file))
                Dim words(59) As Byte
                words(6 + 2 * 13) = 75                                  ' oil alarm level 75, checksum left 0
                IO.File.WriteAllBytes(file, words)
                Assert.Equal("Fileiswrongorcorrupt!", Press(frm.Btn_RdFrmFile, file))
                Assert.Equal(50D, frm.NumUpDwn_OilLev.Value)
            End Sub)
        IO.File.Delete(file)
    End Sub

End Class
