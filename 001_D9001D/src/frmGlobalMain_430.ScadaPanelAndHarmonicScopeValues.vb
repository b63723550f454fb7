' Switches the left tab between the SCADA panel and the main panel, and starts or stops the SCADA
' timer and the queued ReadScadaValues job to match. It also refreshes the harmonic charts.
' Read_Calculations walks the 36 channel flags: it clears the series of each disabled channel on
' Chart1 and Chart_THD, updates each enabled THD channel, and reads only one scope channel from
' the device. The scope read goes through SetMBVars and Glb_ReadHoldingRegister into MBRdRegBuf.
' It stores the channel number found in register 0 in ScopeChannel and plots 101 points. It then
' checks and enables the checkbox and colour button for that stored channel. Channel indexes 0 to
' 35 map to V1 to V3, U12 to U31 and I1 to I30 the same way in each chart method here.
Imports System.Data.OleDb
Imports System.Math
Imports System.Threading.Thread
Imports D9001D.Module_D9001D
Imports D9001D.Module_DKM_411
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class frmGlobalMain_430


  '##############################################################################
  '##########################    MAIN   DKB-231  ################################
  '##############################################################################
#Region " Scada Page "
  ''' <summary>
  ''' Every tab change re-runs the panel check, which also starts or stops SCADA polling.
  ''' </summary>
  Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
    CheckIfScadaPanelSelected()
  End Sub
  Private Sub CheckIfScadaPanelSelected()
    ' Tab 0 is the SCADA page. Its timer runs, and the ReadScadaValues job is queued only while
    ' ConnectStatus and CancelMonitoring are both set. Both operands of And are always evaluated.
    If Main_TabLeft.SelectedIndex = 0 Then
      Pnl_Scada.Visible = True
      Pnl_Main.Visible = False
      Tmr_Scada.Enabled = True
      If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
        AddJob(Jobs.ReadScadaValues, 0, True)
      End If
    Else
      Pnl_Scada.Visible = False
      Pnl_Main.Visible = True ' setup main page so the user size get set correctly
      Tmr_Scada.Enabled = False
      ' Leaving tab 0 stops the timer and removes the ReadScadaValues job that the branch above
      ' may have queued.
      RemoveJob(Jobs.ReadScadaValues)
    End If
  End Sub

#Region "--> calculations for harmonic scope value on chart and channel values  "
  Private Sub Read_Calculations()
    ' harmonic scope values
    Dim scopeValueValid As Boolean = False
    Dim channelScop_num As Integer = -1
    ' The scope chart shows one channel at a time. channelScop_num is overwritten on each enabled
    ' flag, so with flags 2 and 7 set only channel 7 is read. Every disabled channel has its
    ' Chart1 series cleared.
    For j As Integer = 0 To 35
      If HarmonicScopeChannles(j) = True Then
        scopeValueValid = True
        channelScop_num = j
      Else
        Clear_HarmonicScopeValues(j)
      End If
    Next

    'harmonic channel values
    If scopeValueValid = True Then
      ' One scope read per call, for the highest-numbered enabled channel.
      Update_HarmonicScopeValues(channelScop_num)
    Else
      ' With no scope channel enabled, no read is made and AllScopeCheckBox_ColorButtonEnable runs
      ' instead.
      AllScopeCheckBox_ColorButtonEnable()
    End If

    ' THD channels are handled independently: each enabled flag gets its own
    ' Update_HarmonicTHDValues call, so three set flags mean three updates.
    For i As Integer = 0 To 35
      If HarmonicTHDChannels(i) = True Then
        Update_HarmonicTHDValues(i)
      Else
        Clear_HarmonicTHDValues(i)
      End If
    Next

  End Sub

  Private Sub Clear_HarmonicScopeValues(ByVal channel As Integer)
    ' This new series is not added to Chart1. For an index outside 0 to 35 it is the one cleared,
    ' so nothing on the chart changes.
    Dim SeriesH As New System.Windows.Forms.DataVisualization.Charting.Series

    ' Any exception, for instance from the series lookup by name, is discarded, so the caller's
    ' loop goes on with the next channel.
    Try

      ' Indexes 0 to 2 give V1 to V3, 3 to 5 give U12, U23 and U31, and 6 to 35 give I1 to I30.
      ' From 6 on, channel n maps to I(n-5), so channel 20 gives I15.
      Select Case channel
        Case 0
          SeriesH = Chart1.Series("V1")
        Case 1
          SeriesH = Chart1.Series("V2")
        Case 2
          SeriesH = Chart1.Series("V3")
        Case 3
          SeriesH = Chart1.Series("U12")
        Case 4
          SeriesH = Chart1.Series("U23")
        Case 5
          SeriesH = Chart1.Series("U31")
        Case 6
          SeriesH = Chart1.Series("I1")
        Case 7
          SeriesH = Chart1.Series("I2")
        Case 8
          SeriesH = Chart1.Series("I3")
        Case 9
          SeriesH = Chart1.Series("I4")
        Case 10
          SeriesH = Chart1.Series("I5")
        Case 11
          SeriesH = Chart1.Series("I6")
        Case 12
          SeriesH = Chart1.Series("I7")
        Case 13
          SeriesH = Chart1.Series("I8")
        Case 14
          SeriesH = Chart1.Series("I9")
        Case 15
          SeriesH = Chart1.Series("I10")
        Case 16
          SeriesH = Chart1.Series("I11")
        Case 17
          SeriesH = Chart1.Series("I12")
        Case 18
          SeriesH = Chart1.Series("I13")
        Case 19
          SeriesH = Chart1.Series("I14")
        Case 20
          SeriesH = Chart1.Series("I15")
        Case 21
          SeriesH = Chart1.Series("I16")
        Case 22
          SeriesH = Chart1.Series("I17")
        Case 23
          SeriesH = Chart1.Series("I18")
        Case 24
          SeriesH = Chart1.Series("I19")
        Case 25
          SeriesH = Chart1.Series("I20")
        Case 26
          SeriesH = Chart1.Series("I21")
        Case 27
          SeriesH = Chart1.Series("I22")
        Case 28
          SeriesH = Chart1.Series("I23")
        Case 29
          SeriesH = Chart1.Series("I24")
        Case 30
          SeriesH = Chart1.Series("I25")
        Case 31
          SeriesH = Chart1.Series("I26")
        Case 32
          SeriesH = Chart1.Series("I27")
        Case 33
          SeriesH = Chart1.Series("I28")
        Case 34
          SeriesH = Chart1.Series("I29")
        Case 35
          SeriesH = Chart1.Series("I30")
        Case Else
      End Select

      ' Only the points are removed; the series itself stays on Chart1.
      SeriesH.Points.Clear()
    Catch ex As Exception

    End Try

  End Sub

  Private Sub Clear_HarmonicTHDValues(ByVal channel As Integer)
    Dim SeriesH As System.Windows.Forms.DataVisualization.Charting.Series
    Try
      SeriesH = New System.Windows.Forms.DataVisualization.Charting.Series

      ' Same index-to-name mapping as Clear_HarmonicScopeValues, applied to Chart_THD; an
      ' out-of-range index again clears only the unattached series created above.
      Select Case channel
        Case 0
          SeriesH = Chart_THD.Series("V1")
        Case 1
          SeriesH = Chart_THD.Series("V2")
        Case 2
          SeriesH = Chart_THD.Series("V3")
        Case 3
          SeriesH = Chart_THD.Series("U12")
        Case 4
          SeriesH = Chart_THD.Series("U23")
        Case 5
          SeriesH = Chart_THD.Series("U31")
        Case 6
          SeriesH = Chart_THD.Series("I1")
        Case 7
          SeriesH = Chart_THD.Series("I2")
        Case 8
          SeriesH = Chart_THD.Series("I3")
        Case 9
          SeriesH = Chart_THD.Series("I4")
        Case 10
          SeriesH = Chart_THD.Series("I5")
        Case 11
          SeriesH = Chart_THD.Series("I6")
        Case 12
          SeriesH = Chart_THD.Series("I7")
        Case 13
          SeriesH = Chart_THD.Series("I8")
        Case 14
          SeriesH = Chart_THD.Series("I9")
        Case 15
          SeriesH = Chart_THD.Series("I10")
        Case 16
          SeriesH = Chart_THD.Series("I11")
        Case 17
          SeriesH = Chart_THD.Series("I12")
        Case 18
          SeriesH = Chart_THD.Series("I13")
        Case 19
          SeriesH = Chart_THD.Series("I14")
        Case 20
          SeriesH = Chart_THD.Series("I15")
        Case 21
          SeriesH = Chart_THD.Series("I16")
        Case 22
          SeriesH = Chart_THD.Series("I17")
        Case 23
          SeriesH = Chart_THD.Series("I18")
        Case 24
          SeriesH = Chart_THD.Series("I19")
        Case 25
          SeriesH = Chart_THD.Series("I20")
        Case 26
          SeriesH = Chart_THD.Series("I21")
        Case 27
          SeriesH = Chart_THD.Series("I22")
        Case 28
          SeriesH = Chart_THD.Series("I23")
        Case 29
          SeriesH = Chart_THD.Series("I24")
        Case 30
          SeriesH = Chart_THD.Series("I25")
        Case 31
          SeriesH = Chart_THD.Series("I26")
        Case 32
          SeriesH = Chart_THD.Series("I27")
        Case 33
          SeriesH = Chart_THD.Series("I28")
        Case 34
          SeriesH = Chart_THD.Series("I29")
        Case 35
          SeriesH = Chart_THD.Series("I30")
        Case Else
      End Select

      ' This runs on every Read_Calculations pass for a disabled channel, so a THD series stays
      ' empty until its flag is set again.
      SeriesH.Points.Clear()
    Catch ex As Exception

    End Try

  End Sub

  Private Sub Update_HarmonicScopeValues(ByVal channel As Integer)
    Dim returnVal As Integer
    Try
      Dim buff(256) As Integer
      Dim buf As MBRegAddr_DKM430 = MBRegAddr_DKM430.ScopeChannel
      Dim SeriesH As New System.Windows.Forms.DataVisualization.Charting.Series

      ' The series to draw is picked from the channel argument, while the checkbox handled further
      ' down is picked from ScopeChannel, so the two can differ.
      Select Case channel
        Case 0
          SeriesH = Chart1.Series("V1")
        Case 1
          SeriesH = Chart1.Series("V2")
        Case 2
          SeriesH = Chart1.Series("V3")
        Case 3
          SeriesH = Chart1.Series("U12")
        Case 4
          SeriesH = Chart1.Series("U23")
        Case 5
          SeriesH = Chart1.Series("U31")
        Case 6
          SeriesH = Chart1.Series("I1")
        Case 7
          SeriesH = Chart1.Series("I2")
        Case 8
          SeriesH = Chart1.Series("I3")
        Case 9
          SeriesH = Chart1.Series("I4")
        Case 10
          SeriesH = Chart1.Series("I5")
        Case 11
          SeriesH = Chart1.Series("I6")
        Case 12
          SeriesH = Chart1.Series("I7")
        Case 13
          SeriesH = Chart1.Series("I8")
        Case 14
          SeriesH = Chart1.Series("I9")
        Case 15
          SeriesH = Chart1.Series("I10")
        Case 16
          SeriesH = Chart1.Series("I11")
        Case 17
          SeriesH = Chart1.Series("I12")
        Case 18
          SeriesH = Chart1.Series("I13")
        Case 19
          SeriesH = Chart1.Series("I14")
        Case 20
          SeriesH = Chart1.Series("I15")
        Case 21
          SeriesH = Chart1.Series("I16")
        Case 22
          SeriesH = Chart1.Series("I17")
        Case 23
          SeriesH = Chart1.Series("I18")
        Case 24
          SeriesH = Chart1.Series("I19")
        Case 25
          SeriesH = Chart1.Series("I20")
        Case 26
          SeriesH = Chart1.Series("I21")
        Case 27
          SeriesH = Chart1.Series("I22")
        Case 28
          SeriesH = Chart1.Series("I23")
        Case 29
          SeriesH = Chart1.Series("I24")
        Case 30
          SeriesH = Chart1.Series("I25")
        Case 31
          SeriesH = Chart1.Series("I26")
        Case 32
          SeriesH = Chart1.Series("I27")
        Case 33
          SeriesH = Chart1.Series("I28")
        Case 34
          SeriesH = Chart1.Series("I29")
        Case 35
          SeriesH = Chart1.Series("I30")
        Case Else
      End Select

      Array.Clear(buff, 0, buff.Length)
      ' MBRdRegBuf is zeroed first, so no register values from an earlier read remain in it. It
      ' must hold at least 102 entries for the plot loop below.
      Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

      ' SetMBVars is called with the ScopeChannel register address before the read, and a return
      ' of 1 from Glb_ReadHoldingRegister is the only value treated as success.
      SetMBVars(buf, 64, 2)
      returnVal = Glb_ReadHoldingRegister()

      If returnVal = 1 Then
        ' Register 0 is kept in ScopeChannel and decides which checkbox the selection below marks.
        ScopeChannel = MBRdRegBuf(0)

        With SeriesH
          .Points.Clear()
          ' Registers 1 to 101 become 101 points at X = 5, 10, ... 505; each value goes through
          ' UShortToShort before it is plotted.
          For i As Integer = 1 To 101
            .Points.AddXY(i * 5, UShortToShort(MBRdRegBuf(i)))
          Next
        End With

      End If

      ' This runs even when the read fails, and then uses the ScopeChannel value left from an
      ' earlier call. Values outside 0 to 35 match no case and change nothing.
      Select Case ScopeChannel
        ' Each case checks and enables the channel's checkbox and colour button, then calls the
        ' RemoveScopeCheckBox routine numbered one higher. Channel 0 uses Chk_Harmonics_L1,
        ' Btn_SelectColor and RemoveScopeCheckBox1.
        Case 0
          Chk_Harmonics_L1.Checked = True
          Chk_Harmonics_L1.Enabled = True
          Btn_SelectColor.Enabled = True
          RemoveScopeCheckBox1()
        Case 1
          Chk_Harmonics_L2.Checked = True
          Chk_Harmonics_L2.Enabled = True
          Btn_SelectColor1.Enabled = True
          RemoveScopeCheckBox2()
        Case 2
          Chk_Harmonics_L3.Checked = True
          Chk_Harmonics_L3.Enabled = True
          Btn_SelectColor2.Enabled = True
          RemoveScopeCheckBox3()
        Case 3
          Chk_Harmonics_U12.Checked = True
          Chk_Harmonics_U12.Enabled = True
          Btn_SelectColor3.Enabled = True
          RemoveScopeCheckBox4()
        Case 4
          Chk_Harmonics_U23.Checked = True
          Chk_Harmonics_U23.Enabled = True
          Btn_SelectColor4.Enabled = True
          RemoveScopeCheckBox5()
        Case 5
          Chk_Harmonics_U31.Checked = True
          Chk_Harmonics_U31.Enabled = True
          Btn_SelectColor5.Enabled = True
          RemoveScopeCheckBox6()
        ' From channel 6 the checkboxes run Chk_Harmonics_I1 onward. Channel n uses
        ' Btn_SelectColor n and RemoveScopeCheckBox n+1, so channel 6 uses I1, Btn_SelectColor6
        ' and RemoveScopeCheckBox7.
        Case 6
          Chk_Harmonics_I1.Checked = True
          Chk_Harmonics_I1.Enabled = True
          Btn_SelectColor6.Enabled = True
          RemoveScopeCheckBox7()
        Case 7
          Chk_Harmonics_I2.Checked = True
          Chk_Harmonics_I2.Enabled = True
          Btn_SelectColor7.Enabled = True
          RemoveScopeCheckBox8()
        Case 8
          Chk_Harmonics_I3.Checked = True
          Chk_Harmonics_I3.Enabled = True
          Btn_SelectColor8.Enabled = True
          RemoveScopeCheckBox9()
        Case 9
          Chk_Harmonics_I4.Checked = True
          Chk_Harmonics_I4.Enabled = True
          Btn_SelectColor9.Enabled = True
          RemoveScopeCheckBox10()
        Case 10
          Chk_Harmonics_I5.Checked = True
          Chk_Harmonics_I5.Enabled = True
          Btn_SelectColor10.Enabled = True
          RemoveScopeCheckBox11()

        Case 11
          Chk_Harmonics_I6.Checked = True
          Chk_Harmonics_I6.Enabled = True
          Btn_SelectColor11.Enabled = True
          RemoveScopeCheckBox12()
        Case 12
          Chk_Harmonics_I7.Checked = True
          Chk_Harmonics_I7.Enabled = True
          Btn_SelectColor12.Enabled = True
          RemoveScopeCheckBox13()

        Case 13
          Chk_Harmonics_I8.Checked = True
          Chk_Harmonics_I8.Enabled = True
          Btn_SelectColor13.Enabled = True
          RemoveScopeCheckBox14()
        Case 14
          Chk_Harmonics_I9.Checked = True
          Chk_Harmonics_I9.Enabled = True
          Btn_SelectColor14.Enabled = True
          RemoveScopeCheckBox15()

        Case 15
          Chk_Harmonics_I10.Checked = True
          Chk_Harmonics_I10.Enabled = True
          Btn_SelectColor15.Enabled = True
          RemoveScopeCheckBox16()
        Case 16
          Chk_Harmonics_I11.Checked = True
          Chk_Harmonics_I11.Enabled = True
          Btn_SelectColor16.Enabled = True
          RemoveScopeCheckBox17()
        Case 17
          Chk_Harmonics_I12.Checked = True
          Chk_Harmonics_I12.Enabled = True
          Btn_SelectColor17.Enabled = True
          RemoveScopeCheckBox18()
        Case 18
          Chk_Harmonics_I13.Checked = True
          Chk_Harmonics_I13.Enabled = True
          Btn_SelectColor18.Enabled = True
          RemoveScopeCheckBox19()
        Case 19
          Chk_Harmonics_I14.Checked = True
          Chk_Harmonics_I14.Enabled = True
          Btn_SelectColor19.Enabled = True
          RemoveScopeCheckBox20()
        Case 20
          Chk_Harmonics_I15.Checked = True
          Chk_Harmonics_I15.Enabled = True
          Btn_SelectColor20.Enabled = True
          RemoveScopeCheckBox21()

        Case 21
          Chk_Harmonics_I16.Checked = True
          Chk_Harmonics_I16.Enabled = True
          Btn_SelectColor21.Enabled = True
          RemoveScopeCheckBox22()
        Case 22
          Chk_Harmonics_I17.Checked = True
          Chk_Harmonics_I17.Enabled = True
          Btn_SelectColor22.Enabled = True
          RemoveScopeCheckBox23()
        Case 23
          Chk_Harmonics_I18.Checked = True
          Chk_Harmonics_I18.Enabled = True
          Btn_SelectColor23.Enabled = True
          RemoveScopeCheckBox24()
        Case 24
          Chk_Harmonics_I19.Checked = True
          Chk_Harmonics_I19.Enabled = True
          Btn_SelectColor24.Enabled = True
          RemoveScopeCheckBox25()
        Case 25
          Chk_Harmonics_I20.Checked = True
          Chk_Harmonics_I20.Enabled = True
          Btn_SelectColor25.Enabled = True
          RemoveScopeCheckBox26()
        Case 26
          Chk_Harmonics_I21.Checked = True
          Chk_Harmonics_I21.Enabled = True
          Btn_SelectColor26.Enabled = True
          RemoveScopeCheckBox27()

        Case 27
          Chk_Harmonics_I22.Checked = True
          Chk_Harmonics_I22.Enabled = True
          Btn_SelectColor27.Enabled = True
          RemoveScopeCheckBox28()
        Case 28
          Chk_Harmonics_I23.Checked = True
          Chk_Harmonics_I23.Enabled = True
          Btn_SelectColor28.Enabled = True
          RemoveScopeCheckBox29()
        Case 29
          Chk_Harmonics_I24.Checked = True
          Chk_Harmonics_I24.Enabled = True
          Btn_SelectColor29.Enabled = True
          RemoveScopeCheckBox30()
        Case 30
          Chk_Harmonics_I25.Checked = True
          Chk_Harmonics_I25.Enabled = True
          Btn_SelectColor30.Enabled = True
          RemoveScopeCheckBox31()
        Case 31
          Chk_Harmonics_I26.Checked = True
          Chk_Harmonics_I26.Enabled = True
          Btn_SelectColor31.Enabled = True
          RemoveScopeCheckBox32()
        Case 32
          Chk_Harmonics_I27.Checked = True
          Chk_Harmonics_I27.Enabled = True
          Btn_SelectColor32.Enabled = True
          RemoveScopeCheckBox33()

        Case 33
          Chk_Harmonics_I28.Checked = True
          Chk_Harmonics_I28.Enabled = True
          Btn_SelectColor33.Enabled = True
          RemoveScopeCheckBox34()
        Case 34
          Chk_Harmonics_I29.Checked = True
          Chk_Harmonics_I29.Enabled = True
          Btn_SelectColor34.Enabled = True
          RemoveScopeCheckBox35()
        ' Channel 35 is the last case: Chk_Harmonics_I30, Btn_SelectColor35 and
        ' RemoveScopeCheckBox36.
        Case 35
          Chk_Harmonics_I30.Checked = True
          Chk_Harmonics_I30.Enabled = True
          Btn_SelectColor35.Enabled = True
          RemoveScopeCheckBox36()
      End Select
    Catch ex As Exception

    End Try
  End Sub

#End Region

#End Region

End Class
End Namespace
