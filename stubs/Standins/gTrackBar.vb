' Stand-in for the gTrackBar slider control: a working slider with the properties the designers set.
Imports System.Drawing.Drawing2D

Namespace gTrackBar
    Public Class gTrackBar
        Inherits Control

        Public Enum eBrushStyle
            Solid
            Flat
            Linear
            Path
            Region
            Image
        End Enum
        Public Enum eShape
            Ellipse
            Rectangle
            Round
            Triangle
        End Enum
        Public Enum eTickType
            None
            Adaptive
            Middle
            Both
            Up
            Down
        End Enum
        Public Enum eValueBox
            None
            [Integer]
            Left
            Right
            Top
            Bottom
        End Enum

        Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Private m_value As Integer
        Private m_min As Integer = 0
        Private m_max As Integer = 10

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.Selectable, True)
        End Sub

        Public Property Value As Integer
            Get
                Return m_value
            End Get
            Set(ByVal v As Integer)
                v = Math.Max(m_min, Math.Min(m_max, v))
                If v <> m_value Then
                    m_value = v
                    Invalidate()
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property
        Public Property MinValue As Integer
            Get
                Return m_min
            End Get
            Set(ByVal v As Integer)
                m_min = v
                If m_value < v Then Value = v
                Invalidate()
            End Set
        End Property
        Public Property MaxValue As Integer
            Get
                Return m_max
            End Get
            Set(ByVal v As Integer)
                m_max = v
                If m_value > v Then Value = v
                Invalidate()
            End Set
        End Property

        Public Property ChangeLarge As Integer = 5
        Public Property ChangeSmall As Integer = 1
        Public Property AButColorA As Color
        Public Property AButColorB As Color
        Public Property AButColorBorder As Color
        Public Property ArrowColorDown As Color
        Public Property ArrowColorHover As Color
        Public Property ArrowColorUp As Color
        Public Property BorderColor As Color
        Public Property BorderShow As Boolean
        Public Property BrushDirection As LinearGradientMode
        Public Property BrushStyle As eBrushStyle
        Public Property ColorDown As Color
        Public Property ColorDownBorder As Color
        Public Property ColorDownHiLt As Color
        Public Property ColorHover As Color
        Public Property ColorHoverBorder As Color
        Public Property ColorHoverHiLt As Color
        Public Property ColorUp As Color
        Public Property ColorUpBorder As Color
        Public Property ColorUpHiLt As Color
        Public Property FloatValue As Boolean
        Public Property FloatValueFont As Font
        Public Property FloatValueFontColor As Color
        Public Property Label As String
        Public Property LabelAlighnment As StringAlignment
        Public Property LabelColor As Color
        Public Property LabelFont As Font
        Public Property LabelPadding As Padding
        Public Property LabelShow As Boolean
        Public Property Orientation As Orientation
        Public Property ShowFocus As Boolean
        Public Property SliderCapEnd As LineCap
        Public Property SliderCapStart As LineCap
        Public Property SliderColorHigh As Color = Color.SteelBlue
        Public Property SliderColorLow As Color = Color.DarkOrange
        Public Property SliderFocalPt As PointF
        Public Property SliderHighlightPt As PointF
        Public Property SliderImage As Bitmap
        Public Property SliderShape As eShape
        Public Property SliderSize As Size = New Size(14, 14)
        Public Property SliderWidthHigh As Integer = 4
        Public Property SliderWidthLow As Integer = 4
        Public Property TickColor As Color
        Public Property TickInterval As Integer
        Public Property TickType As eTickType
        Public Property TickWidth As Integer
        Public Property UpDownAutoWidth As Boolean
        Public Property UpDownShow As Boolean
        Public Property UpDownWidth As Integer
        Public Property ValueBox As eValueBox
        Public Property ValueBoxBackColor As Color
        Public Property ValueBoxBorder As Color
        Public Property ValueBoxFont As Font
        Public Property ValueBoxFontColor As Color
        Public Property ValueBoxShape As eShape
        Public Property ValueBoxSize As Size

        Private Function TrackLeft() As Integer
            Return SliderSize.Width \ 2 + 1
        End Function
        Private Function TrackWidth() As Integer
            Return Math.Max(1, Width - SliderSize.Width - 2)
        End Function
        Private Function ThumbX() As Integer
            If m_max = m_min Then Return TrackLeft()
            Return TrackLeft() + CInt(TrackWidth() * (m_value - m_min) / (m_max - m_min))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim y As Integer = Height \ 2
            Dim x As Integer = ThumbX()
            Using low As New Pen(SliderColorLow, SliderWidthLow), high As New Pen(SliderColorHigh, SliderWidthHigh)
                g.DrawLine(low, TrackLeft(), y, x, y)
                g.DrawLine(high, x, y, TrackLeft() + TrackWidth(), y)
            End Using
            Dim r As New Rectangle(x - SliderSize.Width \ 2, y - SliderSize.Height \ 2, SliderSize.Width - 1, SliderSize.Height - 1)
            If SliderImage IsNot Nothing AndAlso SliderImage.Width > 1 Then
                g.DrawImage(SliderImage, r)
            Else
                Using b As New SolidBrush(SliderColorHigh)
                    g.FillEllipse(b, r)
                End Using
            End If
        End Sub

        Private Sub SetFromMouse(ByVal x As Integer)
            If m_max = m_min Then Return
            Value = m_min + CInt(Math.Round((x - TrackLeft()) * (m_max - m_min) / TrackWidth()))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Enabled AndAlso e.Button = MouseButtons.Left Then Focus() : SetFromMouse(e.X)
        End Sub
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Enabled AndAlso e.Button = MouseButtons.Left Then SetFromMouse(e.X)
        End Sub
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Left, Keys.Down : Value -= ChangeSmall
                Case Keys.Right, Keys.Up : Value += ChangeSmall
                Case Keys.PageDown : Value -= ChangeLarge
                Case Keys.PageUp : Value += ChangeLarge
                Case Keys.Home : Value = m_min
                Case Keys.End : Value = m_max
            End Select
        End Sub
    End Class
End Namespace
