' Stand-in for the third-party ProgBar control library (ProgBar.ProgBarPlus, the progress bar at the
' bottom of frmMain, and the helper types cBlendItems and cFocalPoints that its designer builds).
' No package registry serves it. Written from the callers in frmMain.Designer.vb, frmMain.vb and
' Downloads.2.vb: it has the properties they set and the members they call. It draws the share of
' Value between Min and Max as a solid bar from left to right and, over it, TextValue followed by
' the percentage. Each enum names only the setting the designer picks; the settings for other
' styles (blend, hatch, gradient, texture, focal points, corners, cylon) are kept but not drawn.
Imports System.Drawing.Drawing2D

Namespace Global.ProgBar

    Public Class cBlendItems
        Public Property iColor As Color()
        Public Property iPoint As Single()
    End Class

    Public Class cFocalPoints
        Public Property CenterPoint As PointF
        Public Property FocusScales As PointF
    End Class

    Public Class cCorners
        Public Property All As Short
        Public Property LowerLeft As Short
        Public Property LowerRight As Short
        Public Property UpperLeft As Short
        Public Property UpperRight As Short
    End Class

    Public Class ProgBarPlus
        Inherits Control

        Public Enum eBarLength
            Percent
        End Enum

        Public Enum eBarStyle
            Solid
        End Enum

        Public Enum eBarType
            Simple
        End Enum

        Public Enum eCornersApply
            Bar
        End Enum

        Public Enum eFillDirection
            LeftToRight
        End Enum

        Public Enum eOrientation
            Horizontal
        End Enum

        Public Enum eShape
            Rectangle
        End Enum

        Public Enum eRotateText
            RotateNoneFlipNone
        End Enum

        Public Enum eTextPlacement
            Bar
        End Enum

        Public Enum eTextShow
            Both
        End Enum

        Private mMin As Integer = 0
        Private mMax As Integer = 100
        Private mValue As Integer
        Private mText As String = ""

        Public Property BarBackColor As Color = Color.Transparent
        Public Property BarColorBlend As cBlendItems
        Public Property BarColorSolid As Color = Color.Silver
        Public Property BarColorSolidB As Color
        Public Property BarLength As eBarLength
        Public Property BarLengthValue As Short
        Public Property BarPadding As Padding
        Public Property BarStyleFill As eBarStyle
        Public Property BarStyleHatch As HatchStyle
        Public Property BarStyleLinear As LinearGradientMode
        Public Property BarStyleTexture As Image
        Public Property BarStyleWrapMode As WrapMode
        Public Property BarType As eBarType
        Public Property BorderColor As Color
        Public Property BorderWidth As Short
        Public ReadOnly Property Corners As New cCorners
        Public Property CornersApply As eCornersApply
        Public Property CylonInterval As Short
        Public Property CylonMove As Single
        Public Property FillDirection As eFillDirection
        Public Property FocalPoints As cFocalPoints
        Public Property Orientation As eOrientation
        Public Property Shape As eShape
        Public Property ShapeTextFont As Font
        Public Property ShapeTextRotate As eRotateText
        Public Property TextAlignment As StringAlignment
        Public Property TextAlignmentVert As StringAlignment = StringAlignment.Center
        Public Property TextPlacement As eTextPlacement
        Public Property TextRotate As eRotateText
        Public Property TextShow As eTextShow

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or _
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                     ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Min() As Integer
            Get
                Return mMin
            End Get
            Set(ByVal value As Integer)
                mMin = value
                If mMax < mMin Then mMax = mMin
                Me.Value = mValue
            End Set
        End Property

        Public Property Max() As Integer
            Get
                Return mMax
            End Get
            Set(ByVal value As Integer)
                mMax = value
                If mMin > mMax Then mMin = mMax
                Me.Value = mValue
            End Set
        End Property

        ' A change is painted at once when it comes on the window's thread, so that a loop on that
        ' thread (Downloads.2) still shows its progress.
        Public Property Value() As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = Math.Max(mMin, Math.Min(mMax, value))
                Invalidate()
                If IsHandleCreated AndAlso Not InvokeRequired Then Update()
            End Set
        End Property

        Public Property TextValue() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Puts the bar back at Min; with doRefresh it is repainted at once.</summary>
        Public Sub ResetBar(ByVal doRefresh As Boolean)
            Value = mMin
            If doRefresh Then Refresh()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim area As Rectangle = ClientRectangle
            area = New Rectangle(area.X + BarPadding.Left, area.Y + BarPadding.Top, _
                                 area.Width - BarPadding.Horizontal, area.Height - BarPadding.Vertical)
            Dim share As Double = If(mMax = mMin, 0, (mValue - mMin) / (mMax - mMin))

            Using back As New SolidBrush(BarBackColor), bar As New SolidBrush(BarColorSolid)
                e.Graphics.FillRectangle(back, area)
                e.Graphics.FillRectangle(bar, area.X, area.Y, CInt(area.Width * share), area.Height)
            End Using
            If BorderWidth > 0 Then
                Using p As New Pen(BorderColor, BorderWidth)
                    p.Alignment = PenAlignment.Inset
                    e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If

            Using f As New StringFormat(), b As New SolidBrush(ForeColor)
                f.Alignment = TextAlignment
                f.LineAlignment = TextAlignmentVert
                f.FormatFlags = StringFormatFlags.NoWrap
                f.Trimming = StringTrimming.EllipsisCharacter
                e.Graphics.DrawString(mText & " " & CInt(share * 100) & "%", Font, b, area, f)
            End Using
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
