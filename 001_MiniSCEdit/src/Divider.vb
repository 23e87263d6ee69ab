''' <summary>
''' Draws an etched horizontal line across the control's full width, two pixels below its top.
''' </summary>
Public Class Divider
    Inherits Control

    Public Sub New()
        MyBase.New()
        ' Repaints on every resize so the line always spans the current width.
        MyBase.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        ControlPaint.DrawBorder3D(g, New Rectangle(0, 2, Me.Width, Me.Height), Border3DStyle.Etched, Border3DSide.Top)
    End Sub
End Class
