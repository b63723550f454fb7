' Stand-in for AxWMPLib.AxWindowsMediaPlayer (the media player ActiveX control and its wrapper), which
' can't be had here: there is no COM and no media player on this machine. A plain control that keeps
' the URL and the designer's state; it plays nothing and writes the name of the file it was given.
Imports System.ComponentModel

Namespace AxWMPLib

    ''' <summary>
    ''' Keeps the media URL it is given and shows it; playing media is not possible here.
    ''' </summary>
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private m_URL As String = ""

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw, True)
            BackColor = Color.Black
            ForeColor = Color.White
        End Sub

        ''' <summary>The path or address of the media to play.</summary>
        Public Property URL As String
            Get
                Return m_URL
            End Get
            Set(value As String)
                m_URL = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>The control's saved state from the designer's resources; kept as given.</summary>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_URL.Length = 0 Then Return
            Using b As New SolidBrush(ForeColor), sf As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                e.Graphics.DrawString(m_URL, Font, b, ClientRectangle, sf)
            End Using
        End Sub

    End Class

End Namespace
