Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>
''' Draws the line numbers of its ParentRichTextBox beside it. Setting ParentRichTextBox attaches
''' it: it joins the box's parent (docked or placed at DockSide) and repaints when the box scrolls,
''' changes text or size.
''' </summary>
Public Class LineNumbers_For_RichTextBox
    Inherits Control

    Public Enum LineNumberDockSide
        None = 0
        Left = 1
        Right = 2
    End Enum

    Private WithEvents _box As RichTextBox
    Private _seeThrough As Boolean

    Public Property AutoSizing As Boolean = True
    Public Property DockSide As LineNumberDockSide = LineNumberDockSide.Left
    Public Property Show_BackgroundGradient As Boolean = True
    Public Property BackgroundGradient_AlphaColor As Color = Color.Transparent
    Public Property BackgroundGradient_BetaColor As Color = Color.LightSteelBlue
    Public Property BackgroundGradient_Direction As LinearGradientMode = LinearGradientMode.Horizontal
    Public Property Show_BorderLines As Boolean = True
    Public Property BorderLines_Color As Color = Color.SlateGray
    Public Property BorderLines_Style As DashStyle = DashStyle.Dot
    Public Property BorderLines_Thickness As Single = 1.0!
    Public Property Show_GridLines As Boolean = True
    Public Property GridLines_Color As Color = Color.SlateGray
    Public Property GridLines_Style As DashStyle = DashStyle.Dot
    Public Property GridLines_Thickness As Single = 1.0!
    Public Property Show_MarginLines As Boolean = True
    Public Property MarginLines_Color As Color = Color.SlateGray
    Public Property MarginLines_Side As LineNumberDockSide = LineNumberDockSide.Right
    Public Property MarginLines_Style As DashStyle = DashStyle.Solid
    Public Property MarginLines_Thickness As Single = 1.0!
    Public Property Show_LineNrs As Boolean = True
    Public Property LineNrs_Alignment As ContentAlignment = ContentAlignment.TopRight
    Public Property LineNrs_AntiAlias As Boolean = True
    Public Property LineNrs_AsHexadecimal As Boolean = False
    Public Property LineNrs_ClippedByItemRectangle As Boolean = True
    Public Property LineNrs_LeadingZeroes As Boolean = True
    Public Property LineNrs_Offset As Size = New Size(0, 0)

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    ''' <summary>
    ''' See-through mode leaves the background transparent, so the parent shows through.
    ''' </summary>
    Public Property _SeeThroughMode_ As Boolean
        Get
            Return _seeThrough
        End Get
        Set(ByVal value As Boolean)
            _seeThrough = value
            BackColor = If(value, Color.Transparent, SystemColors.Control)
        End Set
    End Property

    Public Property ParentRichTextBox As RichTextBox
        Get
            Return _box
        End Get
        Set(ByVal value As RichTextBox)
            _box = value
            If _box Is Nothing Then Exit Property
            If _box.Parent IsNot Nothing AndAlso Parent IsNot _box.Parent Then _box.Parent.Controls.Add(Me)
            Place()
            Refit()
        End Set
    End Property

    ''' <summary>
    ''' Without a Dock of its own, stands at DockSide of the box, as high as the box.
    ''' </summary>
    Private Sub Place()
        If _box Is Nothing OrElse Dock <> DockStyle.None Then Exit Sub
        If DockSide = LineNumberDockSide.Left Then
            Bounds = New Rectangle(_box.Left - Width, _box.Top, Width, _box.Height)
        ElseIf DockSide = LineNumberDockSide.Right Then
            Bounds = New Rectangle(_box.Right, _box.Top, Width, _box.Height)
        End If
    End Sub

    Private Function LineCount() As Integer
        Return _box.GetLineFromCharIndex(_box.TextLength) + 1
    End Function

    Private Function LineText(ByVal nr As Integer) As String
        Dim s As String = If(LineNrs_AsHexadecimal, nr.ToString("X"), nr.ToString())
        If LineNrs_LeadingZeroes Then
            s = s.PadLeft(If(LineNrs_AsHexadecimal, LineCount().ToString("X"), LineCount().ToString()).Length, "0"c)
        End If
        Return s
    End Function

    ''' <summary>
    ''' With AutoSizing the width fits the widest number, then repaints.
    ''' </summary>
    Private Sub Refit()
        If _box Is Nothing Then Exit Sub
        If AutoSizing Then
            Dim w As Integer = TextRenderer.MeasureText(LineText(LineCount()), Font).Width + Padding.Horizontal + 4
            If w <> Width Then
                Width = w
                Place()
            End If
        End If
        Invalidate()
    End Sub

    Private Sub Box_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _box.TextChanged, _box.FontChanged
        Refit()
    End Sub

    Private Sub Box_Scrolled(ByVal sender As Object, ByVal e As EventArgs) Handles _box.VScroll, _box.SelectionChanged, _box.Resize, _box.ContentsResized
        Invalidate()
    End Sub

    Private Sub Box_Moved(ByVal sender As Object, ByVal e As EventArgs) Handles _box.LocationChanged, _box.SizeChanged
        Place()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        If Show_BackgroundGradient AndAlso Width > 0 AndAlso Height > 0 Then
            Using br As New LinearGradientBrush(ClientRectangle, BackgroundGradient_AlphaColor, BackgroundGradient_BetaColor, BackgroundGradient_Direction)
                g.FillRectangle(br, ClientRectangle)
            End Using
        End If
        If _box IsNot Nothing AndAlso (Show_LineNrs Or Show_GridLines) Then
            g.TextRenderingHint = If(LineNrs_AntiAlias, TextRenderingHint.AntiAlias, TextRenderingHint.SingleBitPerPixelGridFit)
            Dim first As Integer = _box.GetLineFromCharIndex(_box.GetCharIndexFromPosition(New Point(0, 0)))
            Dim last As Integer = _box.GetLineFromCharIndex(_box.GetCharIndexFromPosition(New Point(0, _box.ClientSize.Height - 1)))
            Dim boxTop As Integer = PointToClient(_box.PointToScreen(Point.Empty)).Y
            Dim sf As New StringFormat
            Dim a As Integer = CInt(LineNrs_Alignment)
            ' ContentAlignment: Top* 1-4, Middle* 16-64, Bottom* 256-1024; Left, Center, Right.
            sf.LineAlignment = If(a < 16, StringAlignment.Near, If(a < 256, StringAlignment.Center, StringAlignment.Far))
            sf.Alignment = If((a And &H111) <> 0, StringAlignment.Near, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Far))
            Using gridPen As New Pen(GridLines_Color, GridLines_Thickness), textBrush As New SolidBrush(ForeColor)
                gridPen.DashStyle = GridLines_Style
                For i As Integer = first To last
                    Dim y As Integer = boxTop + _box.GetPositionFromCharIndex(_box.GetFirstCharIndexFromLine(i)).Y
                    Dim h As Integer = If(i < LineCount() - 1, boxTop + _box.GetPositionFromCharIndex(_box.GetFirstCharIndexFromLine(i + 1)).Y - y, _box.Font.Height)
                    If h <= 0 Then h = _box.Font.Height
                    Dim item As New Rectangle(Padding.Left, y, Width - Padding.Horizontal, h)
                    If Show_LineNrs Then
                        item.Offset(LineNrs_Offset.Width, LineNrs_Offset.Height)
                        If LineNrs_ClippedByItemRectangle Then
                            g.DrawString(LineText(i + 1), Font, textBrush, item, sf)
                        Else
                            g.DrawString(LineText(i + 1), Font, textBrush, New RectangleF(item.X, item.Y, item.Width, Height), sf)
                        End If
                    End If
                    If Show_GridLines Then g.DrawLine(gridPen, 0, y + h - 1, Width, y + h - 1)
                Next
            End Using
            sf.Dispose()
        End If
        If Show_MarginLines Then
            Using p As New Pen(MarginLines_Color, MarginLines_Thickness)
                p.DashStyle = MarginLines_Style
                Dim x As Single = If(MarginLines_Side = LineNumberDockSide.Left, MarginLines_Thickness / 2, Width - MarginLines_Thickness / 2)
                g.DrawLine(p, x, 0, x, Height)
            End Using
        End If
        If Show_BorderLines Then
            Using p As New Pen(BorderLines_Color, BorderLines_Thickness)
                p.DashStyle = BorderLines_Style
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End If
    End Sub
End Class
