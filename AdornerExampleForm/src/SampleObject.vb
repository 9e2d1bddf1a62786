Imports System.Drawing.Drawing2D

Namespace Global.AdornerExample

    ''' <summary>
    ''' The two end points of the line that a SampleObject draws.
    ''' </summary>
    Public Class clsLine
        Public Property PointA As Point
        Public Property PointB As Point
    End Class

    ''' <summary>
    ''' Draws a rectangle inside its Padding with rounded corners, a circle around FocalPT and a line.
    ''' </summary>
    Public Class SampleObject
        Inherits UserControl

        ''' <summary>
        ''' Corner radius in pixels; OnPaint rounds the outline only when this is above zero, and
        ''' each corner arc then has diameter 2 * Corners.
        ''' </summary>
        Private _Corners As Integer
        Private _Radius As Integer
        Private _FocalPT As Point
        ''' <summary>
        ''' Starts as a new clsLine so OnPaint can read PointA and PointB before any Line is
        ''' assigned; both points default to (0, 0).
        ''' </summary>
        Private _Line As New clsLine
        Private _LineColor As Color = Color.Black
        Private _LineWidth As Integer = 1

        Public Property DesignerSelected As Boolean

        ''' <summary>
        ''' Every setter stores the value and calls Invalidate so the control repaints. Changing
        ''' PointA or PointB on the current Line object does not repaint, because that bypasses the
        ''' Line setter.
        ''' </summary>
        Public Property Corners() As Integer
            Get
                Return _Corners
            End Get
            Set(ByVal value As Integer)
                _Corners = value
                Invalidate()
            End Set
        End Property

        Public Property Radius() As Integer
            Get
                Return _Radius
            End Get
            Set(ByVal value As Integer)
                _Radius = value
                Invalidate()
            End Set
        End Property

        Public Property FocalPT() As Point
            Get
                Return _FocalPT
            End Get
            Set(ByVal value As Point)
                _FocalPT = value
                Invalidate()
            End Set
        End Property

        Public Property Line() As clsLine
            Get
                Return _Line
            End Get
            Set(ByVal value As clsLine)
                _Line = value
                Invalidate()
            End Set
        End Property

        Public Property LineColor() As Color
            Get
                Return _LineColor
            End Get
            Set(ByVal value As Color)
                _LineColor = value
                Invalidate()
            End Set
        End Property

        Public Property LineWidth() As Integer
            Get
                Return _LineWidth
            End Get
            Set(ByVal value As Integer)
                _LineWidth = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Paints the outline first, then the circle, both with a ForeColor pen, and then the line
        ''' last so it lies on top of both.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)

            ' The client area less Padding; the outline's right and bottom edges stay inside it.
            Dim r As New Rectangle(Padding.Left, Padding.Top, ClientSize.Width - Padding.Horizontal - 1, ClientSize.Height - Padding.Vertical - 1)

            Using forePen As New Pen(ForeColor)
                ' Example: Size 120x90 with Padding 10 gives r = (10, 10, 99, 69), so Right = 109
                ' and Bottom = 79. Corners = 15 gives d = 30, and the top-left arc lies in the box
                ' (10, 10, 30, 30). It runs from 180 to 270 degrees, and the path joins each arc
                ' to the next one with a straight edge.
                If Corners > 0 Then
                    Dim d As Integer = 2 * Corners
                    Using path As New GraphicsPath()
                        path.AddArc(r.X, r.Y, d, d, 180, 90)
                        path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                        path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                        path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                        path.CloseFigure()
                        e.Graphics.DrawPath(forePen, path)
                    End Using
                Else
                    e.Graphics.DrawRectangle(forePen, r)
                End If

                ' The bounding box is centred on FocalPT. For example, FocalPT (60, 40) with
                ' Radius 10 gives the box (50, 30, 20, 20), so the circle spans x 50 to 70.
                e.Graphics.DrawEllipse(forePen, FocalPT.X - Radius, FocalPT.Y - Radius, 2 * Radius, 2 * Radius)
            End Using

            ' The pen is LineWidth pixels wide, so a width of 3 covers about one pixel on each
            ' side of the line.
            Using linePen As New Pen(LineColor, LineWidth)
                e.Graphics.DrawLine(linePen, Line.PointA, Line.PointB)
            End Using
        End Sub
    End Class
End Namespace
