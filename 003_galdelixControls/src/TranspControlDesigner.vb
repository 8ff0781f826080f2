' Design-time designer that sets the drag flag on a MyTransparentControl when a mouse drag starts
' and clears it when the mouse leaves.
Imports System.Windows.Forms.Design

Friend Class TranspControlDesigner
    Inherits ControlDesigner

    Private transpControl As MyTransparentControl = Nothing

    Protected Overrides Sub OnMouseDragBegin(ByVal x As Integer, ByVal y As Integer)
        MyBase.OnMouseDragBegin(x, y)

        transpControl = TryCast(Me.Control, MyTransparentControl)
        If Not transpControl Is Nothing Then
            transpControl.drag = True
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave()
        MyBase.OnMouseLeave()

        ' Uses the control cached at drag start, so a leave with no earlier drag changes nothing.
        If Not transpControl Is Nothing Then
            transpControl = transpControl
            transpControl.drag = False
        End If
    End Sub

End Class
