' Stands in for NotificationBox.NotificationBox: a control painting its Image and Text in a bordered box,
' with an optional close button that hides it.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Namespace NotificationBox
    Public Class NotificationBox
        Inherits Control
        Public Enum Type
            Information
        End Enum
        Private _borderCurve As Integer = 8, _roundCorners As Boolean = True, _showCloseButton As Boolean = True
        Private _image As Image, _notificationType As Type

        Public Sub New(container As IContainer)
            container.Add(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property BorderCurve As Integer
            Get
                Return _borderCurve
            End Get
            Set(value As Integer)
                _borderCurve = value : Invalidate()
            End Set
        End Property
        Public Property RoundCorners As Boolean
            Get
                Return _roundCorners
            End Get
            Set(value As Boolean)
                _roundCorners = value : Invalidate()
            End Set
        End Property
        Public Property ShowCloseButton As Boolean
            Get
                Return _showCloseButton
            End Get
            Set(value As Boolean)
                _showCloseButton = value : Invalidate()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Invalidate()
            End Set
        End Property
        Public Property NotificationType As Type
            Get
                Return _notificationType
            End Get
            Set(value As Type)
                _notificationType = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property CloseBox As Rectangle
            Get
                Return New Rectangle(Width - 18, 4, 12, 12)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(If(Parent IsNot Nothing, Parent.BackColor, SystemColors.Control))
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim box As New Rectangle(0, 0, Width - 1, Height - 1)
            Using path As New GraphicsPath(), back As New SolidBrush(SystemColors.Info), border As New Pen(SystemColors.InfoText), fore As New SolidBrush(SystemColors.InfoText)
                Dim r As Integer = Math.Min(Math.Max(_borderCurve, 1), Math.Min(box.Width, box.Height) \ 2) * 2
                If _roundCorners Then
                    path.AddArc(box.X, box.Y, r, r, 180, 90)
                    path.AddArc(box.Right - r, box.Y, r, r, 270, 90)
                    path.AddArc(box.Right - r, box.Bottom - r, r, r, 0, 90)
                    path.AddArc(box.X, box.Bottom - r, r, r, 90, 90)
                    path.CloseFigure()
                Else
                    path.AddRectangle(box)
                End If
                g.FillPath(back, path)
                g.DrawPath(border, path)
                Dim left As Integer = 6
                If _image IsNot Nothing Then
                    g.DrawImage(_image, left, (Height - _image.Height) \ 2, _image.Width, _image.Height)
                    left += _image.Width + 6
                End If
                Dim textArea As New RectangleF(left, 4, Width - left - If(_showCloseButton, 22, 6), Height - 8)
                Using fmt As New StringFormat With {.LineAlignment = StringAlignment.Center}
                    g.DrawString(Text, Font, fore, textArea, fmt)
                End Using
                If _showCloseButton Then
                    Dim c As Rectangle = CloseBox
                    g.DrawLine(border, c.Left, c.Top, c.Right, c.Bottom)
                    g.DrawLine(border, c.Left, c.Bottom, c.Right, c.Top)
                End If
            End Using
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If _showCloseButton AndAlso CloseBox.Contains(e.Location) Then Visible = False
        End Sub
    End Class
End Namespace
