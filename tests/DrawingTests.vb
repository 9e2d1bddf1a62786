Imports System.Reflection
Imports AdornerExample
Imports AdornerExampleForm
Imports SimpleUselessControl
Imports Xunit

Public Class DrawingTests

    ''' <summary>
    ''' Renders the control offscreen at its own size, so pixel coordinates match the control's
    ''' client coordinates.
    ''' </summary>
    Private Shared Function Draw(c As Control) As Bitmap
        Dim bmp As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(bmp, New Rectangle(0, 0, c.Width, c.Height))
        Return bmp
    End Function

    ''' <summary>
    ''' Scans the area with exclusive Right and Bottom and compares exact ARGB values, so only pure
    ''' matches count. An empty area returns False.
    ''' </summary>
    Private Shared Function HasColor(bmp As Bitmap, area As Rectangle, color As Color) As Boolean
        For x As Integer = area.Left To area.Right - 1
            For y As Integer = area.Top To area.Bottom - 1
                If bmp.GetPixel(x, y).ToArgb() = color.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub StartOpensForm1WithItsFiveControlsDrawn()
        ' Creates the project's application object through reflection and calls OnCreateMainForm,
        ' which sets MainForm. This builds Form1 as startup would without running a message loop.
        Dim appType As Type = GetType(Form1).Assembly.GetType("AdornerExampleForm.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim form As Form1 = appType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)

        Assert.Equal(5, form.Controls.Count)
        Assert.Equal("Hand", CType(form.Controls("SimpleControl1"), SimpleControl).Message)
        Assert.Equal(Color.Salmon, form.Controls("SampleObject3").BackColor)
        Dim hand As Control = form.Controls("SimpleControl1")
        ' Checks for red text somewhere in the bottom 20 pixel rows of the control.
        Assert.True(HasColor(Draw(hand), New Rectangle(0, hand.Height - 20, hand.Width, 20), Color.Red))
    End Sub

    <Fact>
    Public Sub SimpleControlDrawsItsMessageInRedInTheBottomBand()
        Using c As New SimpleControl() With {.Size = New Size(200, 80)}
            ' Covers rows 60 to 79, the bottom 20 rows of the 80 pixel high control.
            Dim band As New Rectangle(0, 60, 200, 20)
            c.Message = "Cross"
            Assert.True(HasColor(Draw(c), band, Color.Red))
            ' With an empty message, no red should appear in the band.
            c.Message = String.Empty
            Assert.False(HasColor(Draw(c), band, Color.Red))
        End Using
    End Sub

    ''' <summary>
    ''' With these values the outline spans x 10 to 109 and y 10 to 79. The circle is centred at
    ''' (60, 40) with radius 10, and the red line runs along y 65.
    ''' </summary>
    Private Shared Function NewSampleObject() As SampleObject
        Return New SampleObject() With {
            .Size = New Size(120, 90), .Padding = New Padding(10), .BackColor = Color.White, .ForeColor = Color.Blue,
            .Radius = 10, .FocalPT = New Point(60, 40), .LineColor = Color.Red, .LineWidth = 3,
            .Line = New clsLine() With {.PointA = New Point(20, 65), .PointB = New Point(100, 65)}}
    End Function

    <Fact>
    Public Sub SampleObjectDrawsItsRectangleCircleAndLine()
        Using o As SampleObject = NewSampleObject()
            Dim bmp As Bitmap = Draw(o)
            ' This 3x3 block is centred on (60, 65), a point on the red line.
            Assert.True(HasColor(bmp, New Rectangle(59, 64, 3, 3), Color.Red))
            ' Centred on (70, 40), the circle's rightmost point.
            Assert.True(HasColor(bmp, New Rectangle(69, 39, 3, 3), Color.Blue))
            ' The left edge of the outline, x = 10, at y 45.
            Assert.True(HasColor(bmp, New Rectangle(9, 44, 3, 3), Color.Blue))
            ' The right edge of the outline, x = 109.
            Assert.True(HasColor(bmp, New Rectangle(108, 44, 3, 3), Color.Blue))
            ' (30, 30) is inside the outline but away from the circle and the line, so it should
            ' show the background.
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(30, 30).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub SampleObjectRoundsItsCornersByCorners()
        Using o As SampleObject = NewSampleObject()
            ' With Corners 0, (10, 10) is the square corner of the outline. With Corners 15, the
            ' arc curves away from it, leaving background there.
            Assert.Equal(Color.Blue.ToArgb(), Draw(o).GetPixel(10, 10).ToArgb())
            o.Corners = 15
            Assert.NotEqual(Color.Blue.ToArgb(), Draw(o).GetPixel(10, 10).ToArgb())
        End Using
    End Sub
End Class
