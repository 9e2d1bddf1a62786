' Design-time support for the control: initialization fetches the selection and behavior services
' from the design host, then adds one adorner to the behavior service holding a single glyph that
' receives both services, the control, this designer and the adorner. Disposing removes that
' adorner.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Windows.Forms.Design.Behavior

Public Class SimpleControlDesigner
    Inherits ControlDesigner

    Public UselessAdorner As Adorner = Nothing
    Private selectionSvc As ISelectionService = Nothing
    Private behaviorSvc As BehaviorService = Nothing

    Public Overrides Sub Initialize(component As System.ComponentModel.IComponent)
        MyBase.Initialize(component)

        InitializeServices()
        ' Must follow InitializeServices, since the adorner is added to the behavior service
        ' fetched there.
        InitializeUselessAdorner()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            If behaviorSvc IsNot Nothing Then
                behaviorSvc.Adorners.Remove(UselessAdorner)
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeServices()
        selectionSvc = GetService(GetType(ISelectionService))
        behaviorSvc = GetService(GetType(BehaviorService))
    End Sub

    Private Sub InitializeUselessAdorner()

        ' A repeat call only empties the existing adorner's glyphs and adds none.
        If UselessAdorner IsNot Nothing Then
            UselessAdorner.Glyphs.Clear()

            Exit Sub
        End If

        UselessAdorner = New Adorner()
        behaviorSvc.Adorners.Add(UselessAdorner)
        UselessAdorner.Glyphs.Add(New UselessGlyph(behaviorSvc, Control, selectionSvc, Me, UselessAdorner))
    End Sub
End Class
