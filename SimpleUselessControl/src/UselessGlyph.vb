Imports System.Drawing.Drawing2D
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design.Behavior

''' <summary>
''' This class represent the Glyph (Ricognize Control Bound, identify position from others control, handles, Draw etc.)
''' </summary>
Partial Public Class UselessGlyph
    Inherits Glyph

#Region "Private members"
    Private relatedControl As SimpleControl
    Private behaviorSvc As BehaviorService
    Private selectionSvc As ISelectionService = Nothing
    Private relatedDesigner As IDesigner = Nothing
    Private UselessAdorner As Adorner

    'Define the different box from witch I'm interested at the hit test
    Private titleBox As Rectangle        'Title area
    Private busyBox As Rectangle          ' Busy Round place
    Private handBox As Rectangle        ' Hand Round place
    Private noBox As Rectangle        ' No Round place
    Private crossBox As Rectangle     ' Cross Square place

#End Region

#Region "UselessGlyph constructors"
    ''' <summary>
    ''' Constructor of the Class
    ''' </summary>
    ''' <param name="behaviorService">The behaviorService started from the └Role Service┘ ... a role service is a small service that provides some functionality if and when a designer needs it. A role service's lifetime is associated with one design mode session for a component</param>
    ''' <param name="control">The Control that is the designer host of the Glyph</param>
    ''' <param name="selectionService">The selection service of the designer host.</param>
    ''' <param name="relatedDesigner">The Designer of the owner control</param>
    ''' <param name="myAdorner">The adorner witch manage the owner window</param>
    Public Sub New(ByVal behaviorService As BehaviorService, ByVal control As SimpleControl, ByVal selectionService As ISelectionService, ByVal relatedDesigner As IDesigner, ByVal myAdorner As Adorner)
        ' The behavior is built from the same designer, so its Component must be a SimpleControl
        ' here too, or the CType in UselessBehavior throws.
        MyBase.New(New UselessBehavior(relatedDesigner))
        Me.behaviorSvc = behaviorService
        Me.selectionSvc = selectionService
        Me.relatedDesigner = relatedDesigner
        Me.UselessAdorner = myAdorner
        ' CType throws InvalidCastException if the designer's component is not a SimpleControl, so
        ' this glyph only works for that control type.
        relatedControl = CType(Me.relatedDesigner.Component, SimpleControl)
        ' Enable the SelectionChanged event, I'm interested for my personal needs
        AddHandler Me.selectionSvc.SelectionChanged, AddressOf Me.selectionService_SelectionChanged
        ' The same about Move and Resize I'm interested to be informed
        AddHandler relatedControl.Move, AddressOf Me.relatedControl_Move
        AddHandler relatedControl.Resize, AddressOf Me.relatedControl_Resize
        ' Once the control is gone, the selection service must no longer hold this glyph
        AddHandler relatedControl.Disposed, Sub() RemoveHandler Me.selectionSvc.SelectionChanged, AddressOf Me.selectionService_SelectionChanged
    End Sub

#End Region

#Region "SelectionService Event Handler"
    ''' <summary>
    ''' selectionService_SelectionChanged
    ''' </summary>
    ''' <param name="sender">Object that call the Event handler</param>
    ''' <param name="e">Related Event arguments</param>
    ''' <remarks>Used to be notified that a selection has been changed (sinchronization, change design,...)</remarks>
    Private Sub selectionService_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Check if it's the control that I manage is the primary Select Object
        If (Object.ReferenceEquals(Me.selectionSvc.PrimarySelection, relatedControl)) Then
            ' Set the helper's Grid
            SetBoxes()
            ' The boxes are recomputed before the adorner is enabled, so the first paint after
            ' selection uses the control's current bounds.
            UselessAdorner.Enabled = True
        Else
            UselessAdorner.Enabled = False
        End If

    End Sub

#End Region

#Region "Move/ResizeEventHandlers"
    ''' <summary>
    ''' relatedControl_Move
    ''' </summary>
    ''' <param name="sender">Object that call the Event handler</param>
    ''' <param name="e">Related Event arguments</param>
    ''' <remarks>Is notified that the position of the control has been changed</remarks>
    Private Sub relatedControl_Move(ByVal sender As Object, ByVal e As EventArgs)
        ' Set the helper's Grid
        SetBoxes()
        ' Recomputing the boxes alone does not repaint, so the old zones would stay drawn at the
        ' previous position without this invalidate.
        UselessAdorner.Invalidate()
    End Sub

    ''' <summary>
    ''' relatedControl_Resize
    ''' </summary>
    ''' <param name="sender">Object that call the Event handler</param>
    ''' <param name="e">Related Event arguments</param>
    ''' <remarks>Is notified that the size of the control has been changed</remarks>
    Private Sub relatedControl_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Set the helper's Grid
        SetBoxes()
        ' As for a move, the zones must be drawn again at the new size
        UselessAdorner.Invalidate()
    End Sub

    ''' <summary>
    ''' SetBoxes
    ''' </summary>
    ''' <remarks>Lays out the title across the top of Bounds and, below it, the busy, hand, no and cross squares side by side</remarks>
    Private Sub SetBoxes()
        Const gap As Integer = 4
        Dim r As Rectangle = Bounds
        Using titleFont As New Font("Arial", 12, FontStyle.Bold)
            titleBox = New Rectangle(r.X, r.Y, r.Width, titleFont.Height + gap)
        End Using
        Dim side As Integer = Math.Min((r.Width - 5 * gap) \ 4, r.Bottom - titleBox.Bottom - 2 * gap)
        busyBox = New Rectangle(r.X + gap, titleBox.Bottom + gap, side, side)
        handBox = New Rectangle(busyBox.Right + gap, busyBox.Y, side, side)
        noBox = New Rectangle(handBox.Right + gap, busyBox.Y, side, side)
        crossBox = New Rectangle(noBox.Right + gap, busyBox.Y, side, side)
    End Sub
#End Region

#Region "ImplementToGlyph"
    ''' <summary>
    ''' Implement GetHitTest of Class Glyph
    ''' </summary>
    ''' <param name="p">The point that you try to testing</param>
    ''' <returns>The cursor that I want to use (is different form the Information cursor) or Nothing (in this case we continue in the Hit Test)</returns>
    ''' <remarks>This handle the change of the cursor (according of the performed action) and provide the "Personalized cursor"</remarks>
    Public Overrides Function GetHitTest(ByVal p As Point) As Cursor
        ' Check if we're the primary selection
        If Object.ReferenceEquals(Me.selectionSvc.PrimarySelection, relatedControl) Then
            ' Inside the busyBox zone?
            If (busyBox.Contains(p)) Then ' Yes
                ' The zones are tested in the order busy, hand, no, cross. If they overlap, the
                ' first match wins. OnMouseDown uses the same order, so the cursor and the message
                ' stay in step.
                Return Cursors.WaitCursor ' This is the personalized Cursor for the Busy symbol
            ElseIf (handBox.Contains(p)) Then ' Inside the handBox zone
                Return Cursors.Hand ' This is the personalized Cursor for the Hand symbol
            ElseIf (noBox.Contains(p)) Then ' Inside the noBox zone
                Return Cursors.No ' This is the personalized Cursor for the Not answer symbol
            ElseIf (crossBox.Contains(p)) Then ' Inside the crossbox zone
                Return Cursors.Cross ' This is the personalized Cursor for the Exit symbol
            Else
                ' Returning Nothing means this glyph does not claim the point, and the hit test
                ' moves on to other glyphs. The title area is drawn but never claims a point.
                Return Nothing
            End If
        Else
            ' When the control is not the primary selection, the glyph claims no point, matching
            ' Paint, which then draws nothing.
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Implements Bounds of Glyph Class
    ''' </summary>
    ''' <value></value>
    ''' <returns>The Bounds of the handled Control</returns>
    Public Overrides ReadOnly Property Bounds As Rectangle
        Get
            ' Find the control owned by this rule.
            Dim location As Point = behaviorSvc.ControlToAdornerWindow(relatedControl)
            ' I take a couple of information useful to use the user control
            ' The location is in adorner-window coordinates, and the size is the control's own.
            ' For example, a control mapped to (40,30) and sized 200x100 gives the rectangle
            ' (40,30)-(240,130).
            Return New Rectangle(location.X, location.Y, relatedControl.Width, relatedControl.Height)
        End Get
    End Property
    ''' <summary>
    ''' Paint of the Class Glyph
    ''' </summary>
    ''' <param name="pe">The Paint event data</param>
    Public Overrides Sub Paint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' Drawing happens only for the primary selection, the same condition as GetHitTest, so no
        ' zone is active unless it is also visible.
        If Object.ReferenceEquals(Me.selectionSvc.PrimarySelection, relatedControl) Then

            Using symbolPen As Pen = New Pen(Brushes.Blue, 1) With {.DashStyle = DashStyle.Solid}
                'Draw the Title
                Using titleFont As New Font("Arial", 12, FontStyle.Bold)
                    ' The title is centered both horizontally and vertically inside titleBox.
                    Using sf As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                        pe.Graphics.DrawString("This is the Title", titleFont, Brushes.Red, titleBox, sf)
                    End Using
                End Using
                ' Draw Ellipse for the Busy
                pe.Graphics.DrawEllipse(symbolPen, Me.busyBox)
                ' One pen is reused, and each change stays in effect for every later shape. The
                ' cross box is therefore dotted purple at width 1, and the no box is dashed orange
                ' at width 3. Reordering these calls changes how each shape looks.
                symbolPen.Color = Color.Green
                pe.Graphics.DrawEllipse(symbolPen, Me.handBox)
                symbolPen.DashStyle = DashStyle.Dot
                symbolPen.Color = Color.Purple
                pe.Graphics.DrawRectangle(symbolPen, Me.crossBox)
                symbolPen.Width = 3
                symbolPen.Color = Color.Orange
                symbolPen.DashStyle = Drawing2D.DashStyle.Dash
                pe.Graphics.DrawEllipse(symbolPen, Me.noBox)
            End Using ' To force the disposal
        End If
    End Sub
#End Region

#Region "UselessBehavior Class"
    ''' <summary>
    ''' This class Handle the behavior of the object
    ''' In this case manage the mouse clicks on the zones of the glyph
    ''' </summary>
    Public Class UselessBehavior
        Inherits Behavior

#Region "Private members"
        Private relatedDesigner As IDesigner = Nothing  'The designer of the Owner control
        Private relatedControl As SimpleControl = Nothing
#End Region

#Region "UselessBehavior constructors"
        ''' <summary>
        ''' Constructor of the UselessBehavior Class
        ''' </summary>
        ''' <param name="relatedDesigner">the related designer</param>
        ''' <remarks>design oriented interaction with components, like the Behavior Service.</remarks>
        Friend Sub New(ByVal relatedDesigner As IDesigner)
            MyBase.New()
            Me.relatedDesigner = relatedDesigner
            ' Same constraint as the glyph: the designer's component must be a SimpleControl, or
            ' CType throws.
            relatedControl = CType(relatedDesigner.Component, SimpleControl)
        End Sub
#End Region

#Region "OnMouseDown implementation"
        ''' <summary>
        ''' Overrides OnMouseDown to show the effect of all (in the owner control set the message of the clicked zone)
        ''' </summary>
        ''' <param name="g">Related Glyph</param>
        ''' <param name="button">the button that is clicked</param>
        ''' <param name="mouseLoc">The location of the mouse pointer</param>
        ''' <returns>True if all right False for Stop the Event</returns>
        Public Overrides Function OnMouseDown(ByVal g As System.Windows.Forms.Design.Behavior.Glyph, ByVal button As System.Windows.Forms.MouseButtons, ByVal mouseLoc As System.Drawing.Point) As Boolean
            Dim ubg As UselessGlyph
            ' CType throws if the glyph is not a UselessGlyph. The nested class can read the
            ' glyph's private boxes, which must be in the same coordinates as mouseLoc.
            ubg = CType(g, UselessGlyph)
            ' Inside the busybox?
            If (ubg.busyBox.Contains(mouseLoc)) Then ' Yes
                ' The zone order matches GetHitTest, so overlapping zones give the message that
                ' matches the cursor shown.
                relatedControl.Message = "Busy"
            ElseIf (ubg.handBox.Contains(mouseLoc)) Then ' Inside the handBox zone
                relatedControl.Message = "Hand"
            ElseIf (ubg.noBox.Contains(mouseLoc)) Then ' Inside the noBox zone
                relatedControl.Message = "No"
            ElseIf (ubg.crossBox.Contains(mouseLoc)) Then ' Inside the crossbox zone
                relatedControl.Message = "Cross"
            Else
                ' A click outside all four zones clears the message.
                relatedControl.Message = String.Empty
            End If
            ' True is returned for every click, including clicks outside the zones.
            Return True
        End Function
#End Region

    End Class
#End Region

End Class
