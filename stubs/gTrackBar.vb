' Stand-in for the third-party gTrackBar control library (gTrackBar.gTrackBar, the slider that
' frmMain uses for the song position and the volume). No package registry serves it. Written from
' the callers in frmMain.Designer.vb, frmMain.vb and DataAccess.vb: it has the properties they set
' and read. It draws the track (SliderColorLow up to Value, SliderColorHigh after it) and a bar of
' SliderSize at Value; a left press and drag sets Value before the ordinary mouse events are raised,
' so the MouseDown, MouseMove and MouseUp handlers read the new Value. The appearance settings that
' the designer gives for parts the program keeps hidden (arrow buttons, value box, label, float
' value, ticks, focus) are kept but not drawn.
Imports System.Drawing.Drawing2D

Namespace Global.gTrackBar

    Public Class gTrackBar
        Inherits Control

        Public Enum eShape
            Bar
            Round
        End Enum

        Public Enum eBrushStyle
            Focal
        End Enum

        Public Enum eTickType
            X1Y1
        End Enum

        Public Enum eValueBox
            Hide
        End Enum

        Private mValue As Integer
        Private mMin As Integer = 0
        Private mMax As Integer = 100
        Private mSliderSize As New Size(8, 8)
        Private mHover As Boolean
        Private mDown As Boolean

        Public Property AButColorA As Color
        Public Property AButColorB As Color
        Public Property AButColorBorder As Color
        Public Property ArrowColorDown As Color
        Public Property ArrowColorHover As Color
        Public Property ArrowColorUp As Color
        Public Property BorderColor As Color = Color.Black
        Public Property BorderShow As Boolean
        Public Property BrushDirection As LinearGradientMode
        Public Property BrushStyle As eBrushStyle
        Public Property ChangeLarge As Integer
        Public Property ChangeSmall As Integer
        Public Property ColorDown As Color = Color.CornflowerBlue
        Public Property ColorDownBorder As Color = Color.DarkSlateBlue
        Public Property ColorDownHiLt As Color = Color.AliceBlue
        Public Property ColorHover As Color = Color.RoyalBlue
        Public Property ColorHoverBorder As Color = Color.Blue
        Public Property ColorHoverHiLt As Color = Color.White
        Public Property ColorUp As Color = Color.MediumBlue
        Public Property ColorUpBorder As Color = Color.DarkBlue
        Public Property ColorUpHiLt As Color = Color.AliceBlue
        Public Property FloatValue As Boolean
        Public Property FloatValueFont As Font
        Public Property FloatValueFontColor As Color
        Public Property Label As String
        Public Property LabelAlighnment As StringAlignment
        Public Property LabelColor As Color
        Public Property LabelFont As Font
        Public Property LabelPadding As Padding
        Public Property LabelShow As Boolean
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public Property ShowFocus As Boolean
        Public Property SliderCapEnd As LineCap = LineCap.Round
        Public Property SliderCapStart As LineCap = LineCap.Round
        Public Property SliderColorHigh As Color = Color.Black
        Public Property SliderColorLow As Color = Color.Orange
        Public Property SliderFocalPt As PointF
        Public Property SliderHighlightPt As PointF
        Public Property SliderImage As Image
        Public Property SliderShape As eShape
        Public Property SliderWidthHigh As Integer = 1
        Public Property SliderWidthLow As Integer = 1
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

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or _
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                     ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Value() As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = Math.Max(mMin, Math.Min(mMax, value))
                Invalidate()
            End Set
        End Property

        Public Property MinValue() As Integer
            Get
                Return mMin
            End Get
            Set(ByVal value As Integer)
                mMin = value
                If mMax < mMin Then mMax = mMin
                Me.Value = mValue
            End Set
        End Property

        Public Property MaxValue() As Integer
            Get
                Return mMax
            End Get
            Set(ByVal value As Integer)
                mMax = value
                If mMin > mMax Then mMin = mMax
                Me.Value = mValue
            End Set
        End Property

        Public Property SliderSize() As Size
            Get
                Return mSliderSize
            End Get
            Set(ByVal value As Size)
                mSliderSize = value
                Invalidate()
            End Set
        End Property

        ' The track runs between the two ends, inset by half the slider; a vertical one has its
        ' minimum at the bottom.
        Private Function TrackStart() As PointF
            If Orientation = Orientation.Horizontal Then Return New PointF(mSliderSize.Width / 2.0F + 1, Height / 2.0F)
            Return New PointF(Width / 2.0F, Height - mSliderSize.Height / 2.0F - 1)
        End Function

        Private Function TrackEnd() As PointF
            If Orientation = Orientation.Horizontal Then Return New PointF(Width - mSliderSize.Width / 2.0F - 1, Height / 2.0F)
            Return New PointF(Width / 2.0F, mSliderSize.Height / 2.0F + 1)
        End Function

        Private Function ValuePoint() As PointF
            Dim s As PointF = TrackStart(), e As PointF = TrackEnd()
            Dim f As Single = If(mMax = mMin, 0.0F, CSng((mValue - mMin) / (mMax - mMin)))
            Return New PointF(s.X + (e.X - s.X) * f, s.Y + (e.Y - s.Y) * f)
        End Function

        Private Function ValueAt(ByVal p As Point) As Integer
            Dim s As PointF = TrackStart(), e As PointF = TrackEnd()
            Dim f As Double
            If Orientation = Orientation.Horizontal Then
                f = If(e.X > s.X, (p.X - s.X) / (e.X - s.X), 0)
            Else
                f = If(s.Y > e.Y, (s.Y - p.Y) / (s.Y - e.Y), 0)
            End If
            Return CInt(Math.Round(mMin + Math.Max(0, Math.Min(1, f)) * (mMax - mMin)))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim s As PointF = TrackStart(), en As PointF = TrackEnd(), v As PointF = ValuePoint()

            Using hi As New Pen(SliderColorHigh, SliderWidthHigh), lo As New Pen(SliderColorLow, SliderWidthLow)
                hi.StartCap = SliderCapStart : hi.EndCap = SliderCapEnd
                lo.StartCap = SliderCapStart : lo.EndCap = SliderCapEnd
                g.DrawLine(hi, v, en)
                g.DrawLine(lo, s, v)
            End Using

            ' The slider: up, hover or down colours, a focal gradient from the highlight colour.
            Dim fill As Color = If(mDown, ColorDown, If(mHover, ColorHover, ColorUp))
            Dim edge As Color = If(mDown, ColorDownBorder, If(mHover, ColorHoverBorder, ColorUpBorder))
            Dim hilt As Color = If(mDown, ColorDownHiLt, If(mHover, ColorHoverHiLt, ColorUpHiLt))
            Dim r As New RectangleF(v.X - mSliderSize.Width / 2.0F, v.Y - mSliderSize.Height / 2.0F, mSliderSize.Width, mSliderSize.Height)
            If r.Width >= 2 AndAlso r.Height >= 2 Then
                Using path As New GraphicsPath()
                    If SliderShape = eShape.Round Then path.AddEllipse(r) Else path.AddRectangle(r)
                    Using b As New PathGradientBrush(path), p As New Pen(edge)
                        b.CenterColor = hilt
                        b.SurroundColors = New Color() {fill}
                        g.FillPath(b, path)
                        g.DrawPath(p, path)
                    End Using
                End Using
            End If

            If BorderShow Then
                Using p As New Pen(BorderColor)
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                mDown = True
                Value = ValueAt(e.Location)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If mDown Then Value = ValueAt(e.Location)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If mDown Then
                Value = ValueAt(e.Location)
                mDown = False
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            mHover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            mHover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub
    End Class

End Namespace
