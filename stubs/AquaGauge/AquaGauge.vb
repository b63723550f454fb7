' Stand-in for AquaControls.AquaGauge (a third-party dial gauge control), which can't be had here: it is
' not served for this machine. A user control that draws a plain dial with its scale and pointer.
Imports System.Drawing.Drawing2D

Namespace AquaControls

    ''' <summary>
    ''' A round dial: a scale from MinValue to MaxValue over three quarters of a turn, two coloured
    ''' threshold arcs, a pointer at Value, a caption and optionally the value written as digits.
    ''' </summary>
    Public Class AquaGauge
        Inherits UserControl

        ' The scale runs clockwise from StartAngle through SweepAngle degrees (0 = three o'clock).
        Private Const StartAngle As Single = 135.0!
        Private Const SweepAngle As Single = 270.0!

        Private m_Value As Single
        Private m_MinValue As Single
        Private m_MaxValue As Single = 100.0!
        Private m_DigitalValue As Single
        Private m_DialText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>The value the pointer shows; held within MinValue and MaxValue when drawn.</summary>
        Public Property Value As Single
            Get
                Return m_Value
            End Get
            Set(value As Single)
                m_Value = value
                Invalidate()
            End Set
        End Property

        Public Property MinValue As Single
            Get
                Return m_MinValue
            End Get
            Set(value As Single)
                m_MinValue = value
                Invalidate()
            End Set
        End Property

        Public Property MaxValue As Single
            Get
                Return m_MaxValue
            End Get
            Set(value As Single)
                m_MaxValue = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The number written as digits when ValueToDigital is off.</summary>
        Public Property DigitalValue As Single
            Get
                Return m_DigitalValue
            End Get
            Set(value As Single)
                m_DigitalValue = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The caption written under the centre.</summary>
        Public Property DialText As String
            Get
                Return m_DialText
            End Get
            Set(value As String)
                m_DialText = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>Decimal places of the scale numbers.</summary>
        Public Property DecimalPlaces As Integer
        Public Property DialAlpha As Integer = 255
        Public Property DialBorderColor As Color = Color.Gray
        Public Property DialColor As Color = Color.Lavender
        Public Property DialTextColor As Color = Color.Black
        Public Property DialTextFont As Font = New Font("Microsoft Sans Serif", 8.0!)
        ''' <summary>How far below the centre the caption stands, in pixels.</summary>
        Public Property DialTextVOffset As Integer
        Public Property DigitalValueBackAlpha As Integer = 1
        Public Property DigitalValueBackColor As Color = Color.White
        Public Property DigitalValueColor As Color = Color.Black
        Public Property DigitalValueDecimalPlaces As Integer
        Public Property DigitalValueVisible As Boolean
        ''' <summary>Kept as set (the stand-in draws no gloss).</summary>
        Public Property Glossiness As Single
        ''' <summary>The number of steps the scale is divided into.</summary>
        Public Property NoOfDivisions As Integer = 10
        Public Property PointerColor As Color = Color.Black
        Public Property RimAlpha As Integer = 255
        Public Property RimColor As Color = Color.Gold
        Public Property ScaleColor As Color = Color.Black
        ''' <summary>The scale numbers are the control's width divided by this, in points.</summary>
        Public Property ScaleFontSizeDivider As Integer = 25
        Public Property Threshold1Color As Color = Color.LawnGreen
        Public Property Threshold1Start As Single
        Public Property Threshold1Stop As Single
        Public Property Threshold2Color As Color = Color.Red
        Public Property Threshold2Start As Single
        Public Property Threshold2Stop As Single
        ''' <summary>Whether the digits show Value (True) or DigitalValue (False).</summary>
        Public Property ValueToDigital As Boolean

        ''' <summary>The angle, in degrees, at which a value stands on the scale.</summary>
        Private Function AngleOf(v As Single) As Single
            Dim span As Single = m_MaxValue - m_MinValue
            If span = 0 Then Return StartAngle
            Dim f As Single = (Math.Max(Math.Min(v, Math.Max(m_MinValue, m_MaxValue)), Math.Min(m_MinValue, m_MaxValue)) - m_MinValue) / span
            Return StartAngle + f * SweepAngle
        End Function

        Private Shared Function WithAlpha(c As Color, alpha As Integer) As Color
            Return Color.FromArgb(Math.Max(0, Math.Min(255, alpha)), c)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim d As Single = Math.Min(ClientSize.Width, ClientSize.Height) - 2
            If d <= 10 Then Return
            Dim cx As Single = ClientSize.Width / 2.0!
            Dim cy As Single = ClientSize.Height / 2.0!
            Dim rad As Single = d / 2
            Dim rim As Single = Math.Max(2.0!, d / 30)

            ' Rim and dial.
            Using b As New SolidBrush(WithAlpha(RimColor, RimAlpha))
                g.FillEllipse(b, cx - rad, cy - rad, d, d)
            End Using
            Dim dr As Single = rad - rim
            Using b As New SolidBrush(WithAlpha(DialColor, DialAlpha)), p As New Pen(DialBorderColor)
                g.FillEllipse(b, cx - dr, cy - dr, dr * 2, dr * 2)
                g.DrawEllipse(p, cx - dr, cy - dr, dr * 2, dr * 2)
            End Using

            ' Threshold arcs just inside the dial's edge.
            Dim ar As Single = dr * 0.85!
            For Each t As Tuple(Of Color, Single, Single) In {Tuple.Create(Threshold1Color, Threshold1Start, Threshold1Stop), Tuple.Create(Threshold2Color, Threshold2Start, Threshold2Stop)}
                If t.Item3 > t.Item2 Then
                    Dim a0 As Single = AngleOf(t.Item2)
                    Using p As New Pen(t.Item1, Math.Max(2.0!, d / 40))
                        g.DrawArc(p, cx - ar, cy - ar, ar * 2, ar * 2, a0, AngleOf(t.Item3) - a0)
                    End Using
                End If
            Next

            ' Scale: a tick and a number at each division.
            Dim n As Integer = Math.Max(1, NoOfDivisions)
            Dim fs As Single = Math.Max(5.0!, ClientSize.Width / CSng(Math.Max(1, ScaleFontSizeDivider)))
            Using p As New Pen(ScaleColor, 1.5!), b As New SolidBrush(ScaleColor), f As New Font(Font.FontFamily, fs)
                For i As Integer = 0 To n
                    Dim v As Single = m_MinValue + (m_MaxValue - m_MinValue) * i / n
                    Dim a As Double = AngleOf(v) * Math.PI / 180
                    Dim c As Single = CSng(Math.Cos(a)), s As Single = CSng(Math.Sin(a))
                    g.DrawLine(p, cx + c * dr * 0.78!, cy + s * dr * 0.78!, cx + c * dr * 0.92!, cy + s * dr * 0.92!)
                    Dim text As String = v.ToString("F" & Math.Max(0, DecimalPlaces))
                    Dim sz As SizeF = g.MeasureString(text, f)
                    g.DrawString(text, f, b, cx + c * dr * 0.62! - sz.Width / 2, cy + s * dr * 0.62! - sz.Height / 2)
                Next
            End Using

            ' Caption and digits.
            If m_DialText.Length > 0 Then
                Dim sz As SizeF = g.MeasureString(m_DialText, DialTextFont)
                Using b As New SolidBrush(DialTextColor)
                    g.DrawString(m_DialText, DialTextFont, b, cx - sz.Width / 2, cy + DialTextVOffset - sz.Height / 2)
                End Using
            End If
            If DigitalValueVisible Then
                Dim text As String = If(ValueToDigital, m_Value, m_DigitalValue).ToString("F" & Math.Max(0, DigitalValueDecimalPlaces))
                Using f As New Font(Font.FontFamily, Math.Max(6.0!, d / 14), FontStyle.Bold)
                    Dim sz As SizeF = g.MeasureString(text, f)
                    Dim box As New RectangleF(cx - sz.Width / 2 - 2, cy + dr * 0.55! - sz.Height / 2, sz.Width + 4, sz.Height)
                    Using bb As New SolidBrush(WithAlpha(DigitalValueBackColor, DigitalValueBackAlpha)), b As New SolidBrush(DigitalValueColor)
                        g.FillRectangle(bb, box)
                        g.DrawString(text, f, b, box.Left + 2, box.Top)
                    End Using
                End Using
            End If

            ' Pointer from the centre to the value.
            Dim pa As Double = AngleOf(m_Value) * Math.PI / 180
            Using p As New Pen(PointerColor, Math.Max(2.0!, d / 60))
                p.EndCap = LineCap.Triangle
                g.DrawLine(p, cx, cy, cx + CSng(Math.Cos(pa)) * dr * 0.8!, cy + CSng(Math.Sin(pa)) * dr * 0.8!)
            End Using
            Using b As New SolidBrush(PointerColor)
                g.FillEllipse(b, cx - d / 30, cy - d / 30, d / 15, d / 15)
            End Using
        End Sub

    End Class

End Namespace
