Imports System.IO
Imports System.IO.Ports




Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    '******************************************************************************************
    '******************************************************************************************
    '                   SENDER1-SENDER8 READING AND ALARM SETTINGS CONTROL
    '******************************************************************************************
    '******************************************************************************************

    '*****************************************************************************
    'Function to Set MaximumValue acording to Sensor  
    '*****************************************************************************
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)

        Dim MaxValSi As Decimal
        Dim maxVal As Integer                            'In bars
        Dim MinValSi As Decimal
        Dim minVal As Integer                            'In bars
        ' minVal and maxVal are integers in tenths of the shown unit, and the numeric controls get
        ' them divided by 10. For example, 35 becomes 3.5.
        Try
            '=========================
            'SET MINIMUM VALUE CONTROL
            '=========================
            minVal = 0
            MinValSi = 0

            'Set Minimum Value Global Var
            minVal = MinValFnc(SndTable, SndIx)
            ' Kept per sender in the raw tenths, not in the scaled value given to the numeric
            ' controls.
            SndMinValBuf(SndIx) = minVal

            'Set Minimum Value for control
            MinValSi = minVal / 10

            '=========================
            'SET MAXIMUM VALUE CONTROL
            '=========================
            maxVal = 0
            MaxValSi = 0

            'get maximum BAR value , For each SENDER
            maxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = maxVal

            'Set Maximum Value for control
            MaxValSi = maxVal / 10

            '======================================================
            'SET  MAXIMUM - MINIMUM VALUES TO CORESP. GUI  CONTROLS
            '====================================================== 
            Select Case SndIx
                ' Indices 0 to 7 map to Snd1 to Snd8 with the same pattern in each case. Any other
                ' index changes no control, though the buffers above are still written or throw.
                ' The four levels are staggered one step apart, so that low alarm, low warning,
                ' high warning and high alarm can always be held in that order.
                Case 0

                    '=======================
                    'SET SENDER1 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd1.Maximum = MaxValSi                         'Set High Alarm  Maximum Value , numeric updown Controller
                    ' Each level loses one step at the top and gains one at the bottom. For
                    ' example, minVal 0 and maxVal 100 give high alarm 3..100 (0.3..10.0), high
                    ' warning 2..99, low warning 1..98 and low alarm 0..97 (0.0..9.7). This needs
                    ' maxVal - minVal >= 3, or the ranges of the upper levels start above their
                    ' own maximum.
                    NumUpDwn_HighWarn_Snd1.Maximum = MaxValSi - 0.1                   'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd1.Maximum = MaxValSi - 0.2                    'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd1.Maximum = MaxValSi - 0.3                    'Set Low Alarm    Maximum Value , numeric updown Controller
                    ' Track bars take the raw integer values, while the numeric controls take the
                    ' same values divided by 10. The two ranges therefore stay in step, one track
                    ' bar step being 0.1 in the numeric control.
                    TrckBr_HighAlrm_Snd1.Maximum = maxVal                             'Set High Alarm  Maximum Value , track bar Controller
                    ' Changing Minimum or Maximum on a NumericUpDown or TrackBar clamps its
                    ' current Value into the new range. Values already shown can therefore move
                    ' when the sender's table changes.
                    TrckBr_HighWarn_Snd1.Maximum = maxVal - 1                         'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd1.Maximum = maxVal - 2                          'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd1.Maximum = maxVal - 3                          'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER1 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd1.Minimum = MinValSi + 0.3                    'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd1.Minimum = MinValSi + 0.2                    'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd1.Minimum = MinValSi + 0.1                     'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd1.Minimum = MinValSi                           'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd1.Minimum = minVal + 3                          'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd1.Minimum = minVal + 2                          'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd1.Minimum = minVal + 1                           'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd1.Minimum = minVal                               'Set Low Alarm    Minimum Value , track bar Controller

                Case 1

                    '=======================
                    'SET SENDER2 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd2.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd2.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd2.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd2.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd2.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd2.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd2.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd2.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER2 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd2.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd2.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd2.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd2.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd2.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd2.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd2.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd2.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

                Case 2

                    '=======================
                    'SET SENDER3 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd3.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd3.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd3.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd3.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd3.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd3.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd3.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd3.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER3 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd3.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd3.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd3.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd3.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd3.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd3.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd3.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd3.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

                Case 3

                    '=======================
                    'SET SENDER4 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd4.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd4.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd4.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd4.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd4.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd4.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd4.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd4.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER4 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd4.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd4.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd4.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd4.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd4.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd4.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd4.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd4.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

                Case 4

                    '=======================
                    'SET SENDER5 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd5.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd5.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd5.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd5.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd5.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd5.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd5.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd5.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER5 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd5.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd5.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd5.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd5.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd5.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd5.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd5.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd5.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

                Case 5

                    '=======================
                    'SET SENDER6 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd6.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd6.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd6.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd6.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd6.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd6.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd6.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd6.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER6 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd6.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd6.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd6.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd6.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd6.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd6.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd6.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd6.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

                Case 6

                    '=======================
                    'SET SENDER7 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd7.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd7.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd7.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd7.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd7.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd7.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd7.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd7.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER7 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd7.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd7.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd7.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd7.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd7.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd7.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd7.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd7.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

                Case 7

                    '=======================
                    'SET SENDER8 RANGE MAX
                    '=======================
                    NumUpDwn_HighAlrm_Snd8.Maximum = MaxValSi             'Set High Alarm  Maximum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd8.Maximum = MaxValSi - 0.1          'Set High Warning Maximum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd8.Maximum = MaxValSi - 0.2           'Set Low Warning  Maximum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd8.Maximum = MaxValSi - 0.3           'Set Low Alarm    Maximum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd8.Maximum = maxVal                     'Set High Alarm  Maximum Value , track bar Controller
                    TrckBr_HighWarn_Snd8.Maximum = maxVal - 1                  'Set High Warning Maximum Value , track bar Controller
                    TrckBr_LowWarn_Snd8.Maximum = maxVal - 2                   'Set Low Warning  Maximum Value , track bar Controller
                    TrckBr_LowAlrm_Snd8.Maximum = maxVal - 3                   'Set Low Alarm    Maximum Value , track bar Controller

                    '=======================
                    'SET SENDER8 RANGE MIN
                    '=======================
                    NumUpDwn_HighAlrm_Snd8.Minimum = MinValSi + 0.3           'Set High Alarm  Minimum Value , numeric updown Controller
                    NumUpDwn_HighWarn_Snd8.Minimum = MinValSi + 0.2           'Set High Warning Minimum Value , numeric updown Controller
                    NumUpDwn_LowWarn_Snd8.Minimum = MinValSi + 0.1           'Set Low Warning  Minimum Value , numeric updown Controller
                    NumUpDwn_LowAlrm_Snd8.Minimum = MinValSi                 'Set Low Alarm    Minimum Value , numeric updown Controller
                    TrckBr_HighAlrm_Snd8.Minimum = minVal + 3                 'Set High Alarm  Minimum Value , track bar Controller
                    TrckBr_HighWarn_Snd8.Minimum = minVal + 2                  'Set High Warning Minimum Value , track bar Controller
                    TrckBr_LowWarn_Snd8.Minimum = minVal + 1                   'Set Low Warning  Minimum Value , track bar Controller
                    TrckBr_LowAlrm_Snd8.Minimum = minVal                       'Set Low Alarm    Minimum Value , track bar Controller

            End Select
        Catch ex As Exception
            ' If an assignment throws, the ones before it stay applied and the rest of the case is
            ' skipped. The error is shown only when dbgON is set.
            If dbgON Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '*****************************************************************************
    'Function to Set Label Units For the Select Sender  
    '*****************************************************************************
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)

        Dim unit1Str, unit2Str As String
        Try
            'change label values according to Sender's type
            If InStr(SndTyp, languageDict("Pressure")) Then                    '"PRESSURE" sender

                unit1Str = SetUnitLblStr(0)(0)
                unit2Str = SetUnitLblStr(0)(1)

            ElseIf InStr(SndTyp, languageDict("Temperature")) Then             '"TEMPERATURE" sender

                unit1Str = SetUnitLblStr(1)(0)
                unit2Str = SetUnitLblStr(1)(1)

            ElseIf InStr(SndTyp, languageDict("Percentage")) Or _
            InStr(SndTyp, languageDict("FuelLevel")) Then                     '"Percentage" sender

                unit1Str = SetUnitLblStr(2)(0)
                unit2Str = SetUnitLblStr(2)(1)

            Else                               '"0" sender

                unit1Str = "---"
                unit2Str = "---"

            End If

            ' Only the two unit labels change here. The control ranges for the sender are set by
            ' SetMaxValSndCntrl.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = unit1Str                           'Query values for controls Engine Currency1
                    Lbl_AlrmUnit2_Snd1.Text = unit2Str                           'Query values for controls Engine Currency2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = unit1Str                           'Query values for controls Engine Temperature1
                    Lbl_AlrmUnit2_Snd2.Text = unit2Str                           'Query values for controls Engine Temperature2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = unit1Str                           'Query values for controls Oil Pressure1
                    Lbl_AlrmUnit2_Snd3.Text = unit2Str                           'Query values for controls Oil Pressure2
                Case 3
                    Lbl_AlrmUnit1_Snd4.Text = unit1Str                           'Query values for controls Oil Temperature1
                    Lbl_AlrmUnit2_Snd4.Text = unit2Str                           'Query values for controls Oil Temperature2
                Case 4
                    Lbl_AlrmUnit1_Snd5.Text = unit1Str                           'Query values for controls Fuel Level1
                    Lbl_AlrmUnit2_Snd5.Text = unit2Str                           'Query values for controls Fuel Level2
                Case 5
                    Lbl_AlrmUnit1_Snd6.Text = unit1Str                           'Query values for controls Coolant Temperature1
                    Lbl_AlrmUnit2_Snd6.Text = unit2Str                           'Query values for controls Coolant Temperature2
                Case 6
                    Lbl_AlrmUnit1_Snd7.Text = unit1Str                           'Query values for controls GenSet Temperature1
                    Lbl_AlrmUnit2_Snd7.Text = unit2Str                           'Query values for controls GenSet Temperature2
                Case 7
                    Lbl_AlrmUnit1_Snd8.Text = unit1Str                           'Query values for controls GenSet Voltage1
                    Lbl_AlrmUnit2_Snd8.Text = unit2Str                           'Query values for controls GenSet Voltage2

            End Select
        Catch ex As Exception
            ' An index outside 0 to 7 leaves every label unchanged without an error.
            If dbgON Then MsgBox("MainFrmm/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    '******************************************************************************************
    '******************************************************************************************
    '                       LOAD-SAVE PRM FILE
    '******************************************************************************************
    '******************************************************************************************

    '*****************************************************************************
    'SET FIRST TWO BUFFERS FOR ALL PRM FILE HEADER 
    '*****************************************************************************
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        ' ChckSumBuf(1) to ChckSumBuf(15) go to slot 1 of fifteen 128-word blocks, at 1 + 128*k.
        ' For example, k = 14 gives 1793. ChckSumBuf(0) is not used here.
        Try
            'SET HEADER, FIRST BUFFERS
            If Sts Then
                'SET ALL ID BYTES OF CHECKSUM BUFFER TO MAIN BUFFER 
                MBWrRegBuf(1) = ChckSumBuf(1)
                MBWrRegBuf(129) = ChckSumBuf(2)
                MBWrRegBuf(257) = ChckSumBuf(3)
                MBWrRegBuf(385) = ChckSumBuf(4)
                MBWrRegBuf(513) = ChckSumBuf(5)
                MBWrRegBuf(641) = ChckSumBuf(6)
                MBWrRegBuf(769) = ChckSumBuf(7)
                MBWrRegBuf(897) = ChckSumBuf(8)
                MBWrRegBuf(1025) = ChckSumBuf(9)
                MBWrRegBuf(1153) = ChckSumBuf(10)
                MBWrRegBuf(1281) = ChckSumBuf(11)
                MBWrRegBuf(1409) = ChckSumBuf(12)
                MBWrRegBuf(1537) = ChckSumBuf(13)
                MBWrRegBuf(1665) = ChckSumBuf(14)
                MBWrRegBuf(1793) = ChckSumBuf(15)
            Else
                'SET ALL ID BYTES OF CHECKSUM BUFFER TO MAIN BUFFER 
                MBWrRegBuf(1) = 0
                ' With Sts False, the same fifteen slots are zeroed instead, so no old values are
                ' left in them.
                MBWrRegBuf(129) = 0
                MBWrRegBuf(257) = 0
                MBWrRegBuf(385) = 0
                MBWrRegBuf(513) = 0
                MBWrRegBuf(641) = 0
                MBWrRegBuf(769) = 0
                MBWrRegBuf(897) = 0
                MBWrRegBuf(1025) = 0
                MBWrRegBuf(1153) = 0
                MBWrRegBuf(1281) = 0
                MBWrRegBuf(1409) = 0
                MBWrRegBuf(1537) = 0
                MBWrRegBuf(1665) = 0
                MBWrRegBuf(1793) = 0
            End If
        Catch ex As Exception
            ' If this fails partway, the slots written so far keep their new values.
            If dbgON Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '*****************************************************************************
    'Load Parameters from PRM file
    '*****************************************************************************
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim mySts As Boolean = False
        Dim myFsR As FileStream = Nothing
        Try
            ' A missing or locked file throws here and ends in the Catch, which returns False.
            myFsR = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim myBR As New BinaryReader(myFsR)
            Dim Sum As Integer = 0
            Dim tmpDataBuf As UInt16 = 0
            Dim cnt As Integer = 0
            ' bufLength is the byte count of the data part between the 3 header words and the
            ' 4-byte checksum. The loop below reads half as many UInt16 words.
            Dim bufLength As Integer = getPrmFileLength(myFsR.Length)

            'First Check File Inegrity !!!
            If myFsR.Length >= 3844 Then
                'Read File Header Info
                For n = 0 To 2
                    ' The header goes into PrmTypInfo before the checksum is known, and is cleared
                    ' again below if the check fails.
                    tmpDataBuf = myBR.ReadUInt16()
                    Sum += tmpDataBuf
                    PrmTypInfo(n) = tmpDataBuf
                Next

                ' DataBuf must hold at least bufLength / 2 elements. A shorter array throws
                ' IndexOutOfRangeException, which ends in the Catch.
                For n = 0 To (bufLength / 2) - 1
                    tmpDataBuf = myBR.ReadUInt16()
                    ' Sum is an Integer and overflow checking is on. Up to 32768 words fit,
                    ' because 32768 * 65535 = 2,147,450,880 is below 2,147,483,647. Past that, Sum
                    ' += throws and the load fails.
                    Sum += tmpDataBuf
                    DataBuf(n) = tmpDataBuf
                Next

                ' The trailer is the plain sum of all header and data words, read as a
                ' little-endian UInt32. For example, header 1, 2, 3 and data 10, 20 must end with
                ' 36. A file ending before the trailer throws EndOfStreamException and returns
                ' False.
                If myBR.ReadUInt32 = Convert.ToUInt32(Sum And &HFFFFFFFF) Then
                    mySts = True
                Else
                    ' DataBuf is already filled from the file at this point, and only PrmTypInfo
                    ' is cleared. Callers must go by the return value, not by the buffer contents.
                    mySts = False
                    'EMPTY PID ARRAY
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                ' Files shorter than 3844 bytes are rejected before anything is read, so neither
                ' PrmTypInfo nor DataBuf is filled from them.
                mySts = False
                'EMPTY PID ARRAY
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            myBR.Close()
            myFsR.Close()
        Catch ex As Exception
            ' Any exception reports the load error, clears the header words and returns False.
            ' DataBuf may already be partly overwritten.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            'EMPTY PID ARRAY
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If myFsR IsNot Nothing Then myFsR.Close()
            Return False
        End Try
        'GET FILE STATUS
        Return mySts
    End Function

    '*****************************************************************************
    'Save Parameters to PRM files
    '*****************************************************************************
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim mySfW As FileStream = Nothing
        Try
            ' The written layout is 3 header words, 2048 data words and a UInt32 sum, in all 6 +
            ' 4096 + 4 = 4106 bytes. That passes the 3844-byte length check in PrmtrsLoadToPrm.
            mySfW = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim myBW As New BinaryWriter(mySfW)
            Dim Sum As Integer = 0
            For n = 0 To 2
                ' Header words are summed as well as written, matching the loader, which adds them
                ' into the same sum.
                Sum += PrmTypInfo(n)
                myBW.Write(PrmTypInfo(n))
            Next

            ' DataBuf needs at least 2048 elements. A shorter array throws inside the loop, and
            ' the function returns False.
            For n = 0 To 2047
                ' The largest possible sum here is 2051 * 65535 = 134,412,285, well inside Integer
                ' range, so this sum cannot overflow.
                Sum += DataBuf(n)
                myBW.Write(DataBuf(n))
            Next

            ' The checksum is written last. BinaryWriter writes it little-endian, matching
            ' ReadUInt32 in the loader.
            myBW.Write(Convert.ToUInt32(Sum And &HFFFFFFFF))

            myBW.Close()
            mySfW.Close()
        Catch ex As Exception
            ' On any write error the file is closed, the message is shown and False is returned.
            If mySfW IsNot Nothing Then
                Try
                    mySfW.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    '*****************************************************************************
    'GET ALL CONFIGURATION  PARAMETERS
    '*****************************************************************************
    Private Sub GetAllPageCnfgData()
        Try

            'GET PAGES CURRENTS
            GetPageModuleConfig()
            ' Each page is read in this fixed order. An exception in one call skips every call
            ' after it, and it is reported only when dbgON is set.
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageExtInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageLedOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            GetPageSnd4Config()
            GetPageSnd5Config()
            GetPageSnd6Config()
            GetPageSnd7Config()
            GetPageSnd8Config()
            GetPageSynPrm()

            '--------------------------------------
            'Set Initial Constant Values 
            '--------------------------------------

            InitGetCnfgPrgPrm()
            ' The Init calls run after all page reads, so any field touched by both ends with the
            ' value set here.
            InitGetCnfgElcPrm()
            InitGetCnfgEngPrm()
            InitGetCnfgExtrPrm()
            InitGetCnfgIOPrm()
            InitGetCnfgSnd01Prm()
            InitGetCnfgSnd23Prm()
            InitGetCnfgSnd45Prm()
            InitGetCnfgSnd67Prm()
            InitGetCnfgCommPrm()
            InitGetCnfgSynPrm()
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()


        Catch ex As Exception
            If dbgON Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    '*****************************************************************************
    'GET DEVICE CONTROL STATUS IP,TCPPORT, MBADDR ETC...,,,,,,
    '*****************************************************************************
    Public Sub GetDevConStatus()
        Try

            ' NumericUpDown.Value is a Decimal and is converted on assignment. The limits set on
            ' each control decide which values can reach DevConStatus.
            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value                          'Modbus Address
            DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value                    'Modbus Tcp Port
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked                        'Ethernet Enabled

            'Network Parameter
            DevConStatus.NetworkIp(0) = NumUpDwn_Cnfg_NtwIpOct1.Value                     'Ip Address Octet1
            DevConStatus.NetworkIp(1) = NumUpDwn_Cnfg_NtwIpOct2.Value                     'Ip Address Octet2
            DevConStatus.NetworkIp(2) = NumUpDwn_Cnfg_NtwIpOct3.Value                     'Ip Address Octet3
            DevConStatus.NetworkIp(3) = NumUpDwn_Cnfg_NtwIpOct4.Value                     'Ip Address Octet4
            DevConStatus.GateWayIp(0) = NumUpDwn_Cnfg_GwyIpOct1.Value                     'GateWay Ip Octet1
            DevConStatus.GateWayIp(1) = NumUpDwn_Cnfg_GwyIpOct2.Value                     'GateWay Ip Octet2
            DevConStatus.GateWayIp(2) = NumUpDwn_Cnfg_GwyIpOct3.Value                     'GateWay Ip Octet3
            DevConStatus.GateWayIp(3) = NumUpDwn_Cnfg_GwyIpOct4.Value                     'GateWay Ip Octet4
            DevConStatus.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value                   'Subnet Octet1
            DevConStatus.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value                   'Subnet Octet2
            DevConStatus.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value                   'Subnet Octet3
            DevConStatus.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value                   'Subnet Octet4

            'USERS IP NUMBERS
            DevConStatus.UserIPNumber1(0) = NumUpDwn_Cnfg_UsrIp1Oct1.Value                'User IpNum1 Octet1
            DevConStatus.UserIPNumber1(1) = NumUpDwn_Cnfg_UsrIp1Oct2.Value                'User IpNum1 Octet2
            DevConStatus.UserIPNumber1(2) = NumUpDwn_Cnfg_UsrIp1Oct3.Value                'User IpNum1 Octet3
            DevConStatus.UserIPNumber1(3) = NumUpDwn_Cnfg_UsrIp1Oct4.Value                'User IpNum1 Octet4
            DevConStatus.UserIPNumber2(0) = NumUpDwn_Cnfg_UsrIp2Oct1.Value                'User IpNum2 Octet1
            DevConStatus.UserIPNumber2(1) = NumUpDwn_Cnfg_UsrIp2Oct2.Value                'User IpNum2 Octet2
            DevConStatus.UserIPNumber2(2) = NumUpDwn_Cnfg_UsrIp2Oct3.Value                'User IpNum2 Octet3
            DevConStatus.UserIPNumber2(3) = NumUpDwn_Cnfg_UsrIp2Oct4.Value                'User IpNum2 Octet4
            DevConStatus.UserIPNumber3(0) = NumUpDwn_Cnfg_UsrIp3Oct1.Value                 'User IpNum3 Octet1
            DevConStatus.UserIPNumber3(1) = NumUpDwn_Cnfg_UsrIp3Oct2.Value                 'User IpNum3 Octet2
            DevConStatus.UserIPNumber3(2) = NumUpDwn_Cnfg_UsrIp3Oct3.Value                 'User IpNum3 Octet3
            DevConStatus.UserIPNumber3(3) = NumUpDwn_Cnfg_UsrIp3Oct4.Value                 'User IpNum3 Octet4

            'RS ANTENAS
            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked                          'RS485 Enabled
            ' SelectedIndex is -1 when no baud rate is selected, and that -1 is stored as it is.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex                'RS485 Baud Rate

        Catch ex As Exception
            ' If one assignment throws, the fields before it are already updated and the rest keep
            ' their old values. The error shows only when dbgON is set.
            If dbgON Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
