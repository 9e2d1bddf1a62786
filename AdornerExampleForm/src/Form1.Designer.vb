<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim clsLine1 As AdornerExample.clsLine = New AdornerExample.clsLine()
        Dim clsLine2 As AdornerExample.clsLine = New AdornerExample.clsLine()
        Dim clsLine3 As AdornerExample.clsLine = New AdornerExample.clsLine()
        Me.SimpleControl2 = New SimpleUselessControl.SimpleControl()
        Me.SimpleControl1 = New SimpleUselessControl.SimpleControl()
        Me.SampleObject2 = New AdornerExample.SampleObject()
        Me.SampleObject1 = New AdornerExample.SampleObject()
        Me.SampleObject3 = New AdornerExample.SampleObject()
        Me.SuspendLayout()
        '
        'SimpleControl2
        '
        Me.SimpleControl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SimpleControl2.Location = New System.Drawing.Point(283, 27)
        Me.SimpleControl2.Message = "No"
        Me.SimpleControl2.Name = "SimpleControl2"
        Me.SimpleControl2.Size = New System.Drawing.Size(180, 117)
        Me.SimpleControl2.TabIndex = 2
        '
        'SimpleControl1
        '
        Me.SimpleControl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SimpleControl1.Location = New System.Drawing.Point(316, 211)
        Me.SimpleControl1.Message = "Hand"
        Me.SimpleControl1.Name = "SimpleControl1"
        Me.SimpleControl1.Size = New System.Drawing.Size(272, 77)
        Me.SimpleControl1.TabIndex = 1
        '
        'SampleObject2
        '
        Me.SampleObject2.BackColor = System.Drawing.Color.LightGreen
        Me.SampleObject2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SampleObject2.Corners = 23
        Me.SampleObject2.DesignerSelected = False
        Me.SampleObject2.FocalPT = New System.Drawing.Point(124, 45)
        Me.SampleObject2.ForeColor = System.Drawing.Color.Indigo
        clsLine1.PointA = New System.Drawing.Point(12, 14)
        clsLine1.PointB = New System.Drawing.Point(138, 90)
        Me.SampleObject2.Line = clsLine1
        Me.SampleObject2.LineColor = System.Drawing.Color.Green
        Me.SampleObject2.LineWidth = 3
        Me.SampleObject2.Location = New System.Drawing.Point(23, 109)
        Me.SampleObject2.Name = "SampleObject2"
        Me.SampleObject2.Padding = New System.Windows.Forms.Padding(30, 16, 4, 13)
        Me.SampleObject2.Radius = 24
        Me.SampleObject2.Size = New System.Drawing.Size(200, 100)
        Me.SampleObject2.TabIndex = 12
        '
        'SampleObject1
        '
        Me.SampleObject1.Corners = 0
        Me.SampleObject1.DesignerSelected = False
        Me.SampleObject1.FocalPT = New System.Drawing.Point(100, 50)
        Me.SampleObject1.ForeColor = System.Drawing.Color.CornflowerBlue
        clsLine2.PointA = New System.Drawing.Point(10, 10)
        clsLine2.PointB = New System.Drawing.Point(55, 15)
        Me.SampleObject1.Line = clsLine2
        Me.SampleObject1.LineColor = System.Drawing.Color.Black
        Me.SampleObject1.LineWidth = 1
        Me.SampleObject1.Location = New System.Drawing.Point(12, 3)
        Me.SampleObject1.Name = "SampleObject1"
        Me.SampleObject1.Padding = New System.Windows.Forms.Padding(20, 5, 5, 15)
        Me.SampleObject1.Radius = 10
        Me.SampleObject1.Size = New System.Drawing.Size(200, 100)
        Me.SampleObject1.TabIndex = 5
        '
        'SampleObject3
        '
        Me.SampleObject3.BackColor = System.Drawing.Color.Salmon
        Me.SampleObject3.Corners = 0
        Me.SampleObject3.DesignerSelected = False
        Me.SampleObject3.FocalPT = New System.Drawing.Point(97, 53)
        Me.SampleObject3.ForeColor = System.Drawing.Color.CornflowerBlue
        clsLine3.PointA = New System.Drawing.Point(6, 74)
        clsLine3.PointB = New System.Drawing.Point(195, 74)
        Me.SampleObject3.Line = clsLine3
        Me.SampleObject3.LineColor = System.Drawing.Color.Navy
        Me.SampleObject3.LineWidth = 2
        Me.SampleObject3.Location = New System.Drawing.Point(18, 231)
        Me.SampleObject3.Name = "SampleObject3"
        Me.SampleObject3.Padding = New System.Windows.Forms.Padding(17, 7, 15, 26)
        Me.SampleObject3.Radius = 38
        Me.SampleObject3.Size = New System.Drawing.Size(205, 100)
        Me.SampleObject3.TabIndex = 4
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(605, 351)
        Me.Controls.Add(Me.SampleObject2)
        Me.Controls.Add(Me.SampleObject1)
        Me.Controls.Add(Me.SampleObject3)
        Me.Controls.Add(Me.SimpleControl2)
        Me.Controls.Add(Me.SimpleControl1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleControl1 As SimpleUselessControl.SimpleControl
    Friend WithEvents SimpleControl2 As SimpleUselessControl.SimpleControl
    Friend WithEvents SampleObject3 As AdornerExample.SampleObject
    Friend WithEvents SampleObject1 As AdornerExample.SampleObject
    Friend WithEvents SampleObject2 As AdornerExample.SampleObject

End Class
