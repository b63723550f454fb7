Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D710
 Inherits System.Windows.Forms.Form

 '***************************************************************************************
 '*  Project      : PC Software V3.xx D710
 '*  File         : FormMainD710.vb
 '*  Description  : This is the source code for the main form, to create a GUI application for the Data710 Tester.
 '***************************************************************************************

 Private Sub NumUpDwn_Cnfg_GnLdSb1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MultiLoadAdd.ValueChanged
  ' While AllEvntEnb is False, none of these box and slider pairs is kept in step. Code that fills
  ' the controls in that state must set both the box and the slider itself.
  If AllEvntEnb = True Then
   ' Setting the slider in code does not raise its Scroll event, so this does not echo back into
   ' the box. The Decimal is rounded to the slider's Integer Value, and a value outside the
   ' slider's Minimum to Maximum throws.
   trcBrCntrl_MultiLoadAdd.Value = NumUpDwn_MultiLoadAdd.Value
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_GnLdSb1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBrCntrl_MultiLoadAdd.Scroll
  If AllEvntEnb = True Then
   ' Setting the box raises its ValueChanged, which writes the same number back to the slider.
   ' That write cannot loop, because Scroll fires only on user movement. The slider range must lie
   ' within the box's Minimum and Maximum, or this assignment throws.
   NumUpDwn_MultiLoadAdd.Value = CDec(trcBrCntrl_MultiLoadAdd.Value)
  End If
 End Sub
 Private Sub NumUpDwn_Cnfg_GnLdSb4_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionStart.ValueChanged
  If AllEvntEnb = True Then
   trcBrCntrl_MultiLoadSubstractionStart.Value = NumUpDwn_MultiLoadSubstractionStart.Value
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_GnLdSb4_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionStart.Scroll
  If AllEvntEnb = True Then
   NumUpDwn_MultiLoadSubstractionStart.Value = CDec(trcBrCntrl_MultiLoadSubstractionStart.Value)
  End If
 End Sub

 Private Sub NumUpDwn_Cnfg_GnLdAd5_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MultiLoadSubstractionWait.ValueChanged
  If AllEvntEnb = True Then
   trcBrCntrl_MultiLoadSubstractionWait.Value = NumUpDwn_MultiLoadSubstractionWait.Value
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_GnLdAd5_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBrCntrl_MultiLoadSubstractionWait.Scroll
  If AllEvntEnb = True Then
   NumUpDwn_MultiLoadSubstractionWait.Value = CDec(trcBrCntrl_MultiLoadSubstractionWait.Value)
  End If
 End Sub

 Private Sub NumUpDwn_Cnfg_GnLdSb5_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MultiLoadAddStart.ValueChanged
  If AllEvntEnb = True Then
   trcBrCntrl_MultiLoadAddStart.Value = NumUpDwn_MultiLoadAddStart.Value
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_GnLdSb5_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBrCntrl_MultiLoadAddStart.Scroll
  If AllEvntEnb = True Then
   NumUpDwn_MultiLoadAddStart.Value = CDec(trcBrCntrl_MultiLoadAddStart.Value)
  End If
 End Sub

 Private Sub NumUpDwn_Cnfg_GnMulLdDly_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_MultiLoadAddWait.ValueChanged
  If AllEvntEnb = True Then
   trcBrCntrl_MultiLoadAddWait.Value = NumUpDwn_MultiLoadAddWait.Value
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_GnMulLdDly_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trcBrCntrl_MultiLoadAddWait.Scroll
  If AllEvntEnb = True Then
   NumUpDwn_MultiLoadAddWait.Value = CDec(trcBrCntrl_MultiLoadAddWait.Value)
  End If
 End Sub

 Private Sub NumUpDwn_Cnfg_DtLogPeriod_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_DtLogPeriod.ValueChanged
  If AllEvntEnb = True Then
   ' CInt rounds halves to even, so 2.5 in the box puts the slider at 2. Whole values pass through
   ' unchanged.
   TrckBr_Cnfg_DtLogPeriod.Value = CInt(NumUpDwn_Cnfg_DtLogPeriod.Value)
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_DtLogPeriod_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_DtLogPeriod.Scroll
  If AllEvntEnb = True Then
   ' The slider's Integer value goes straight into the box, so the slider range must fit inside
   ' the box's range.
   NumUpDwn_Cnfg_DtLogPeriod.Value = TrckBr_Cnfg_DtLogPeriod.Value
  End If
 End Sub

 Private Sub NumUpDwn_Cnfg_Eng_BatChrgVlt_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgVlt.ValueChanged
  If AllEvntEnb = True Then
   ' The slider works in tenths of the box value, so 13.5 in the box puts the slider at 135. The
   ' slider's Minimum and Maximum must be ten times the box's, or this assignment throws. A second
   ' decimal is rounded away when the product becomes the slider's Integer value, so 13.55 gives
   ' 136.
   TrckBr_Cnfg_Eng_BatChrgVlt.Value = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value * 10
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_Eng_BatChrgVlt_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgVlt.Scroll
  If AllEvntEnb = True Then
   ' Divides back in Decimal, so slider position 135 shows as 13.5 in the box. The box needs at
   ' least one decimal place to display it.
   NumUpDwn_Cnfg_Eng_BatChrgVlt.Value = CDec(TrckBr_Cnfg_Eng_BatChrgVlt.Value) / 10
  End If
 End Sub

 Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.Leave
  If AllEvntEnb = True Then
   ' This runs only when focus leaves the box. A typed value is passed through ClmpValue with 0.5
   ' and 1 once editing ends, not on every keystroke. If the value changes, ValueChanged then
   ' moves the slider too.
   NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = ClmpValue(NumUpDwn_Cnfg_Eng_BatChrgTmr.Value, 0.5D, 1)
  End If
 End Sub
 Private Sub NumUpDwn_Cnfg_Eng_BatChrgTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_Eng_BatChrgTmr.ValueChanged
  If AllEvntEnb = True Then
   ' The slider counts half steps, so 2.5 in the box gives 5 on the slider. A quarter value such
   ' as 0.75 gives 1.5, which is rounded to a whole slider position (2, halves go to even).
   TrckBr_Cnfg_Eng_BatChrgTmr.Value = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value * 2
  End If
 End Sub
  'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_Eng_BatChrgTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_Eng_BatChrgTmr.Scroll
  If AllEvntEnb = True Then
   ' Reverses the doubling, so slider position 5 shows as 2.5. The box's range must be half the
   ' slider's.
   NumUpDwn_Cnfg_Eng_BatChrgTmr.Value = CDec(TrckBr_Cnfg_Eng_BatChrgTmr.Value) / 2
  End If
 End Sub


 Private Sub NumUpDwn_Cnfg_FillOutTmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_FillOutTmr.ValueChanged
  If AllEvntEnb = True Then
   TrckBr_Cnfg_FillOutTmr.Value = CInt(NumUpDwn_Cnfg_FillOutTmr.Value)
  End If
 End Sub
 'Check the Trackbar value with the existing Numeric Up/down value on manual change
 Private Sub TrckBr_Cnfg_FillOutTmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_FillOutTmr.Scroll
  If AllEvntEnb = True Then
   NumUpDwn_Cnfg_FillOutTmr.Value = TrckBr_Cnfg_FillOutTmr.Value
  End If
 End Sub


 Private Sub Btn_Pnl_Down_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Down.Click
  ' Only the click sends the key to the device. MouseDown and MouseUp just swap images and are not
  ' gated by SimButEnb, so the button still animates while sending is off.
  If SimButEnb = True Then
   PrepareSimButton(&H400)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
  Try
   ' Index 1 is the pressed image and index 0 the released one, as MouseUp shows. Any exception is
   ' swallowed and leaves the current image in place.
   Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
  Try
   Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Left_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Left.Click
  If SimButEnb = True Then
   PrepareSimButton(&H100)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
  Try
   Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
  Try
   Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Right_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Right.Click
  If SimButEnb = True Then
   PrepareSimButton(&H80)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
  Try
   Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
  Try
   Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Up_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Up.Click
  If SimButEnb = True Then
   PrepareSimButton(&H200)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
  Try
   Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
  Try
   Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)   'Change image, but don't care about hte respective LED state.
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_MC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_MC.Click
  If SimButEnb = True Then
   PrepareSimButton(&H40)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_MC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseDown
  Dim TstTmp As Integer = 0
  Dim GndDmgIntTmp As Integer = 0
  Try
   ' Each button reads its own DevLedSts slot: GC 7, Test 8, Run 9, Auto 10, Stop 11, and MC 12
   ' and 14. The slot is read at every mouse event, so the image follows the LED state at that
   ' moment.
   TstTmp = DevLedSts(12)
   GndDmgIntTmp = DevLedSts(14)
   ' Status 14 is checked first and wins over status 12. When it is nonzero, images 5 (pressed)
   ' and 4 (released) are shown whatever status 12 holds.
   If GndDmgIntTmp <> 0 Then
    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(5)   'Change image, MCB Disconnected, Display BLINK_1
   ElseIf TstTmp = 0 Then
    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(1)   'Change image, MCB Disconnected, LED OFF
   Else
    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(3)   'Change image, MCB connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_MC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_MC.MouseUp
  Dim TstTmp As Integer = 0
  Dim GndDmgIntTmp As Integer = 0
  Try
   TstTmp = DevLedSts(12)
   GndDmgIntTmp = DevLedSts(14)
   ' Release uses the even indices 4, 0 and 2 for the same three cases that press shows as 5, 1
   ' and 3.
   If GndDmgIntTmp <> 0 Then
    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(4)   'Change image, MCB Disconnected, display BLINKED 2
   ElseIf TstTmp = 0 Then
    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(0)   'Change image, MCB Disconnected, LED OFF
   Else
    Btn_Pnl_MC.BackgroundImage = MyBtnImg.MCBBtnImg(2)   'Change image, MCB connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_GC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_GC.Click
  If SimButEnb = True Then
   PrepareSimButton(&H20)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_GC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseDown
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(7)
   ' With the status zero, press and release show images 1 and 0; with it nonzero, 3 and 2. Test,
   ' Auto, Stop and Run follow the same scheme.
   If TstTmp = 0 Then
    Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(1)   'Change image, GCB Disconnected, LED OFF
   Else
    Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(3)   'Change image, GCB connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_GC_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_GC.MouseUp
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(7)
   If TstTmp = 0 Then
    Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(0)   'Change image, GCB Disconnected, LED OFF
   Else
    Btn_Pnl_GC.BackgroundImage = MyBtnImg.GCBBtnImg(2)   'Change image, GCB connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Test_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Test.Click
  If SimButEnb = True Then
   PrepareSimButton(&H8)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseDown
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(8)
   If TstTmp = 0 Then
    Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(1)   'Change image, TEST Disconnected, LED OFF
   Else
    Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(3)   'Change image, TEST connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Test_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Test.MouseUp
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(8)
   If TstTmp = 0 Then
    Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(0)   'Change image, TEST Disconnected, LED OFF
   Else
    Btn_Pnl_Test.BackgroundImage = MyBtnImg.TestBtnImg(2)   'Change image, TEST connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Auto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Auto.Click
  If SimButEnb = True Then
   PrepareSimButton(&H4)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Auto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseDown
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(10)
   If TstTmp = 0 Then
    Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(1)   'Change image, AUTO Disconnected, LED OFF
   Else
    Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(3)   'Change image, AUTO connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Auto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Auto.MouseUp
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(10)
   If TstTmp = 0 Then
    Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(0)   'Change image, AUTO Disconnected, LED OFF
   Else
    Btn_Pnl_Auto.BackgroundImage = MyBtnImg.AutoBtnImg(2)   'Change image, AUTO connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Stop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Stop.Click
  If SimButEnb = True Then
   PrepareSimButton(&H1)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Stop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(11)
   If TstTmp = 0 Then
    Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)   'Change image, STOP Disconnected, LED OFF
   Else
    Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)   'Change image, STOP connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Stop_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(11)
   If TstTmp = 0 Then
    Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)   'Change image, STOP Disconnected, LED OFF
   Else
    Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)   'Change image, STOP connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Run_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Run.Click
  If SimButEnb = True Then
   PrepareSimButton(&H12)     'Send directly, as entire button press is handled here.
  End If
 End Sub
 Private Sub Btn_Pnl_Run_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(9)
   If TstTmp = 0 Then
    Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)   'Change image, RUN Disconnected, LED OFF
   Else
    Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)   'Change image, RUN connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Run_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
  Dim TstTmp As Integer = 0
  Try
   TstTmp = DevLedSts(9)
   If TstTmp = 0 Then
    Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)   'Change image, RUN Disconnected, LED OFF
   Else
    Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)   'Change image, RUN connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub

 Private Sub Btn_Pnl_Man_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Pnl_Man.Click
  If SimButEnb = True Then
   ' The click sends only when DeviceType is 1. For any other type the button still swaps images,
   ' but nothing is sent.
   If DeviceType = 1 Then
    PrepareSimButton(&H2)     'Send directly, as entire button press is handled here.
   End If
  End If
 End Sub
 Private Sub Btn_Pnl_Man_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseDown
  Dim TstTmp As Integer = 0
  Try
   If TstTmp = 0 Then
    Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(1)   'Change image, MAN Disconnected, LED OFF
   Else
    Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(3)   'Change image, MAN connected, but LED is ON
   End If
  Catch ex As Exception
  End Try
 End Sub
 Private Sub Btn_Pnl_Man_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Man.MouseUp
  Dim TstTmp As Integer = 0
  Try
   If TstTmp = 0 Then
    Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(0)   'Change image, MAN Disconnected, LED OFF
   Else
    Btn_Pnl_Man.BackgroundImage = MyBtnImg.ManBtnImg(2)   'Change image, MAN connected, but LED is OFF
   End If
  Catch ex As Exception
  End Try
 End Sub


 Private Sub CmbBx_Scd_UsrPg_Prm1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm1.SelectedIndexChanged
  If AllEvntEnb = True Then
   ' Prm1 to Prm12 map to buffer slots 0 to 11 and to settings UsrPgPrmIx1 to UsrPgPrmIx12. The
   ' buffer is written first so the setting and the shadow label get the same index. SelectedIndex
   ' is -1 when nothing is selected, and that is stored as is.
   UsrPgPrmIxBuf(0) = CmbBx_Scd_UsrPg_Prm1.SelectedIndex
   ' This changes the setting in memory; it carries over to the next run only once the
   ' application's settings are saved.
   My.Settings.UsrPgPrmIx1 = UsrPgPrmIxBuf(0)
   SetUsrPgSdwLblIx(0, UsrPgPrmIxBuf(0))    'Just update the selected index to Shadow label
  End If
 End Sub

 Private Sub CmbBx_Scd_UsrPg_Prm2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm2.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(1) = CmbBx_Scd_UsrPg_Prm2.SelectedIndex
   My.Settings.UsrPgPrmIx2 = UsrPgPrmIxBuf(1)
   SetUsrPgSdwLblIx(1, UsrPgPrmIxBuf(1))    'Just update the selected index to Shadow label
  End If
 End Sub

 Private Sub CmbBx_Scd_UsrPg_Prm3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm3.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(2) = CmbBx_Scd_UsrPg_Prm3.SelectedIndex
   My.Settings.UsrPgPrmIx3 = UsrPgPrmIxBuf(2)
   SetUsrPgSdwLblIx(2, UsrPgPrmIxBuf(2))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm4.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(3) = CmbBx_Scd_UsrPg_Prm4.SelectedIndex
   My.Settings.UsrPgPrmIx4 = UsrPgPrmIxBuf(3)
   SetUsrPgSdwLblIx(3, UsrPgPrmIxBuf(3))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm5_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm5.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(4) = CmbBx_Scd_UsrPg_Prm5.SelectedIndex
   My.Settings.UsrPgPrmIx5 = UsrPgPrmIxBuf(4)
   SetUsrPgSdwLblIx(4, UsrPgPrmIxBuf(4))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm6_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm6.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(5) = CmbBx_Scd_UsrPg_Prm6.SelectedIndex
   My.Settings.UsrPgPrmIx6 = UsrPgPrmIxBuf(5)
   SetUsrPgSdwLblIx(5, UsrPgPrmIxBuf(5))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm7_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm7.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(6) = CmbBx_Scd_UsrPg_Prm7.SelectedIndex
   My.Settings.UsrPgPrmIx7 = UsrPgPrmIxBuf(6)
   SetUsrPgSdwLblIx(6, UsrPgPrmIxBuf(6))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm8_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm8.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(7) = CmbBx_Scd_UsrPg_Prm8.SelectedIndex
   My.Settings.UsrPgPrmIx8 = UsrPgPrmIxBuf(7)
   SetUsrPgSdwLblIx(7, UsrPgPrmIxBuf(7))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm9_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm9.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(8) = CmbBx_Scd_UsrPg_Prm9.SelectedIndex
   My.Settings.UsrPgPrmIx9 = UsrPgPrmIxBuf(8)
   SetUsrPgSdwLblIx(8, UsrPgPrmIxBuf(8))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm10_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm10.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(9) = CmbBx_Scd_UsrPg_Prm10.SelectedIndex
   My.Settings.UsrPgPrmIx10 = UsrPgPrmIxBuf(9)
   SetUsrPgSdwLblIx(9, UsrPgPrmIxBuf(9))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm11_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm11.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(10) = CmbBx_Scd_UsrPg_Prm11.SelectedIndex
   My.Settings.UsrPgPrmIx11 = UsrPgPrmIxBuf(10)
   SetUsrPgSdwLblIx(10, UsrPgPrmIxBuf(10))    'Just update the selected index to Shadow label
  End If
 End Sub
 Private Sub CmbBx_Scd_UsrPg_Prm12_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBx_Scd_UsrPg_Prm12.SelectedIndexChanged
  If AllEvntEnb = True Then
   UsrPgPrmIxBuf(11) = CmbBx_Scd_UsrPg_Prm12.SelectedIndex
   My.Settings.UsrPgPrmIx12 = UsrPgPrmIxBuf(11)
   SetUsrPgSdwLblIx(11, UsrPgPrmIxBuf(11))    'Just update the selected index to Shadow label
  End If
 End Sub


 'Show all 0-23 bits on check box for the respective day on monday.
 Private Sub Btn_Schdl_MonAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_MonAllOn.Click
  ' While AllEvntEnb is False, these schedule buttons do nothing.
  If AllEvntEnb = True Then
   ' The list must hold at least 24 items, one per hour 0 to 23, or SetItemChecked throws. The
   ' list's ItemCheck event fires for each item whose state changes, so its handlers can run up to
   ' 24 times per click.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ChckdCntr, True)
   Next
  End If
 End Sub
 Private Sub Btn_Schdl_MonAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_MonAllOff.Click
  If AllEvntEnb = True Then
   ' Same 24-item rule as the all-on button; unchecking every hour clears the whole day.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(ChckdCntr, False)
   Next
  End If
 End Sub
 'Show all 0-23 bits on check box for the respective day on tuesday.
 Private Sub Btn_Schdl_TueAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_TueAllOn.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ChckdCntr, True)
   Next
  End If
 End Sub
 Private Sub Btn_Schdl_TueAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_TueAllOff.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(ChckdCntr, False)
   Next
  End If
 End Sub
 'Show all 0-23 bits on check box for the respective day on wednesday.
 Private Sub Btn_Schdl_WedAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_WedAllOn.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ChckdCntr, True)
   Next
  End If
 End Sub
 Private Sub Btn_Schdl_WedAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_WedAllOff.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(ChckdCntr, False)
   Next
  End If
 End Sub
 'Show all 0-23 bits on check box for the respective day on thurday.
 Private Sub Btn_Schdl_ThuAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_ThuAllOn.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ChckdCntr, True)
   Next
  End If
 End Sub
 Private Sub Btn_Schdl_ThuAllOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_ThuAllOff.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(ChckdCntr, False)
   Next
  End If
 End Sub
 'Show all 0-23 bits on check box for the respective day on fryday.
 Private Sub Btn_Schdl_FriAllOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Schdl_FriAllOn.Click
  If AllEvntEnb = True Then
   ' Same rule as Monday: the list must hold at least 24 items.
   For ChckdCntr As Integer = 0 To 23
    ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(ChckdCntr, True)
   Next
  End If
 End Sub


End Class
End Namespace
