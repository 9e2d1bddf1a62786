' Custom control that paints a fixed prompt and a settable message in red, both right-aligned; its
' design-time behavior comes from the designer named in the attribute.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Windows.Forms.Design.Behavior
Imports System.Drawing.Drawing2D


<Designer(GetType(SimpleControlDesigner))> _
Public Class SimpleControl

    Private _Message As String = String.Empty

    <Browsable(False)>
    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value

            ' Forces a repaint so OnPaint draws the new text.
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Using Format As New StringFormat() With _
            {
            .Alignment = StringAlignment.Far,
            .LineAlignment = StringAlignment.Center
            }, ForeBrush As New SolidBrush(ForeColor)

            ' Each string sits in a 20-pixel-high band ending 10 pixels short of the right edge;
            ' on a 100x50 control the message band starts at y=30.
            e.Graphics.DrawString("Select Me", Font, ForeBrush, New Rectangle(0, 0, Width - 10, 20), Format)

            e.Graphics.DrawString(Message, Font, Brushes.Red, New Rectangle(0, Height - 20, Width - 10, 20), Format)
        End Using
    End Sub
End Class
