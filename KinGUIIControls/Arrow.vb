Imports System.Drawing.Drawing2D

''' <summary>
''' A line across the control's bounds, from the corner or edge middle that Direction names to the
''' opposite one, with an arrow head at the end (and at the start when DoubleArrow is set). It paints
''' and takes clicks only on its line, so it can overlap other controls.
''' </summary>
Public Class Arrow
    Inherits Control

    ''' <summary>
    ''' Each member names where the line starts and ends. LinePoints gives every member but the last
    ''' its own case, so DownMid_to_UpMid comes from Case Else, and a member added later would also
    ''' be drawn bottom to top unless it gets a case.
    ''' </summary>
    Public Enum eArrowDirection
        UpLeft_to_DownRight
        DownRight_to_UpLeft
        DownLeft_to_UpRight
        UpRight_to_DownLeft
        MidLeft_to_MidRight
        MidRight_to_MidLeft
        UpMid_to_DownMid
        DownMid_to_UpMid
    End Enum

    Private m_ArrowColor As Color = Color.Black
    Private m_Direction As eArrowDirection = eArrowDirection.UpLeft_to_DownRight
    Private m_DoubleArrow As Boolean = False
    ''' <summary>
    ''' The caps only matter when they equal ArrowAnchor, which makes OnPaint draw its own filled
    ''' head. The pen never gets these caps, so other LineCap values change nothing on screen.
    ''' </summary>
    Private m_StartCap As LineCap = LineCap.Flat
    Private m_EndCap As LineCap = LineCap.ArrowAnchor
    ''' <summary>
    ''' One value sizes everything: the pen width, the 4 px inset from the border, the 9 px
    ''' half-width of the clickable band, and the 12 px arrow head.
    ''' </summary>
    Private Const LineWidth As Single = 3

    Public Sub New()
        ' SupportsTransparentBackColor must be on before BackColor is set to Transparent, or the
        ' assignment throws. ResizeRedraw repaints the whole control after each resize.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.Transparent
    End Sub

    Public Property ArrowColor As Color
        Get
            Return m_ArrowColor
        End Get
        Set(value As Color)
            m_ArrowColor = value
            Invalidate()
        End Set
    End Property

    Public Property Direction As eArrowDirection
        Get
            Return m_Direction
        End Get
        Set(value As eArrowDirection)
            m_Direction = value
            ' A new direction moves the line, so the region is rebuilt before the repaint. A
            ' colour or cap change only repaints.
            UpdateRegion()
            Invalidate()
        End Set
    End Property

    Public Property DoubleArrow As Boolean
        Get
            Return m_DoubleArrow
        End Get
        Set(value As Boolean)
            m_DoubleArrow = value
            Invalidate()
        End Set
    End Property

    Public Property StartCap As LineCap
        Get
            Return m_StartCap
        End Get
        Set(value As LineCap)
            m_StartCap = value
            Invalidate()
        End Set
    End Property

    Public Property EndCap As LineCap
        Get
            Return m_EndCap
        End Get
        Set(value As LineCap)
            m_EndCap = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Start and end point of the line inside the control, kept off the border by the line width.
    ''' </summary>
    Private Function LinePoints() As Point()
        ' Example: a 100x60 control gives m = 4, so UpLeft_to_DownRight runs from (4,4) to
        ' (96,56), and MidLeft_to_MidRight runs from (4,30) to (96,30).
        Dim m As Integer = CInt(LineWidth) + 1
        Dim l As Integer = m, t As Integer = m, r As Integer = Width - m, b As Integer = Height - m
        Dim cx As Integer = Width \ 2, cy As Integer = Height \ 2
        Select Case m_Direction
            Case eArrowDirection.UpLeft_to_DownRight : Return {New Point(l, t), New Point(r, b)}
            Case eArrowDirection.DownRight_to_UpLeft : Return {New Point(r, b), New Point(l, t)}
            Case eArrowDirection.DownLeft_to_UpRight : Return {New Point(l, b), New Point(r, t)}
            Case eArrowDirection.UpRight_to_DownLeft : Return {New Point(r, t), New Point(l, b)}
            Case eArrowDirection.MidLeft_to_MidRight : Return {New Point(l, cy), New Point(r, cy)}
            Case eArrowDirection.MidRight_to_MidLeft : Return {New Point(r, cy), New Point(l, cy)}
            Case eArrowDirection.UpMid_to_DownMid : Return {New Point(cx, t), New Point(cx, b)}
            Case Else : Return {New Point(cx, b), New Point(cx, t)}
        End Select
    End Function

    ''' <summary>
    ''' Limits painting and clicks to a band around the line, wide enough for the arrow heads.
    ''' </summary>
    Private Sub UpdateRegion()
        ' With no size yet, or a line of zero length, the old region is kept. For example, an 8x8
        ' control collapses every point to (4,4).
        If Width <= 0 OrElse Height <= 0 Then Exit Sub
        Dim p = LinePoints()
        Dim dx As Single = p(1).X - p(0).X, dy As Single = p(1).Y - p(0).Y
        Dim len As Single = CSng(Math.Sqrt(dx * dx + dy * dy))
        If len = 0 Then Exit Sub
        ' (nx, ny) is the line's normal, scaled to 9 px. For the horizontal example, dx = 92 and
        ' dy = 0, so nx = 0 and ny = 9, which makes an 18 px band around y = 30. That band covers
        ' the head's 6 px half-width.
        Dim nx As Single = -dy / len * LineWidth * 3, ny As Single = dx / len * LineWidth * 3
        Using path As New GraphicsPath
            path.AddPolygon({New PointF(p(0).X + nx, p(0).Y + ny), New PointF(p(1).X + nx, p(1).Y + ny),
                             New PointF(p(1).X - nx, p(1).Y - ny), New PointF(p(0).X - nx, p(0).Y - ny)})
            ' Outside this band the control neither paints nor takes clicks, so controls beneath
            ' it stay reachable.
            Region = New Region(path)
        End Using
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' This runs after the base call, so Width and Height already hold the new size.
        UpdateRegion()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim p = LinePoints()
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Using myPen As New Pen(m_ArrowColor, LineWidth), myBrush As New SolidBrush(m_ArrowColor)
            e.Graphics.DrawLine(myPen, p(0), p(1))
            If m_EndCap = LineCap.ArrowAnchor Then DrawHead(e.Graphics, myBrush, p(0), p(1))
            ' A start head is drawn if either setting asks for it, so DoubleArrow = False does not
            ' remove a head that StartCap = ArrowAnchor requests.
            If m_DoubleArrow OrElse m_StartCap = LineCap.ArrowAnchor Then DrawHead(e.Graphics, myBrush, p(1), p(0))
        End Using
    End Sub

    ''' <summary>
    ''' A filled arrow head at Tip, pointing away from FromPoint.
    ''' </summary>
    Private Sub DrawHead(g As Graphics, b As Brush, FromPoint As Point, Tip As Point)
        Dim dx As Single = Tip.X - FromPoint.X, dy As Single = Tip.Y - FromPoint.Y
        Dim len As Single = CSng(Math.Sqrt(dx * dx + dy * dy))
        If len = 0 Then Exit Sub
        Dim ux As Single = dx / len, uy As Single = dy / len, size As Single = LineWidth * 4
        ' Example: FromPoint (4,30) and Tip (96,30) give ux = 1, uy = 0 and size = 12. The corners
        ' are then (96,30), (84,36) and (84,24), a head 12 px long and 12 px wide.
        g.FillPolygon(b, {New PointF(Tip.X, Tip.Y),
                          New PointF(Tip.X - ux * size - uy * size / 2, Tip.Y - uy * size + ux * size / 2),
                          New PointF(Tip.X - ux * size + uy * size / 2, Tip.Y - uy * size - ux * size / 2)})
    End Sub
End Class
