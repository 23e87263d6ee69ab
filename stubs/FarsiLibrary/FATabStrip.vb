' Stand-in for the FarsiLibrary.Win tab strip (FATabStrip, FATabStripItem, TabStripItemClosingEventArgs),
' written from Mini SC Edit's callers: a strip of tab headers above the selected item's panel.
Imports System.ComponentModel

Namespace FarsiLibrary.Win

    Public Delegate Sub TabStripItemClosingHandler(e As TabStripItemClosingEventArgs)

    Public Class TabStripItemClosingEventArgs
        Inherits EventArgs
        Public Sub New(item As FATabStripItem)
            Me.Item = item
        End Sub
        Public Property Item As FATabStripItem
        Public Property Cancel As Boolean
    End Class

    Public Class FATabStripItem
        Inherits Panel

        Private _title As String = ""
        Private _selected As Boolean
        Friend Owner As FATabStrip
        Friend HeaderRect As Rectangle
        Friend CloseRect As Rectangle

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = If(value, "")
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property CanClose As Boolean = True
        Public Property IsDrawn As Boolean

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                _selected = value
                If value AndAlso Owner IsNot Nothing AndAlso Owner.SelectedItem IsNot Me Then Owner.SelectedItem = Me
            End Set
        End Property
    End Class

    Public Class FATabStripItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of FATabStripItem)

        Private ReadOnly _owner As FATabStrip

        Friend Sub New(owner As FATabStrip)
            _owner = owner
        End Sub

        Public Sub AddRange(items As FATabStripItem())
            For Each it As FATabStripItem In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As FATabStripItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            item.Visible = False
            _owner.Controls.Add(item)
            If _owner.SelectedItem Is Nothing OrElse item.Selected Then _owner.SelectedItem = item
            _owner.PerformLayout()
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As FATabStripItem = Me(index)
            MyBase.RemoveItem(index)
            item.Owner = Nothing
            _owner.Controls.Remove(item)
            If _owner.SelectedItem Is item Then _owner.SelectedItem = If(Count > 0, Me(Math.Min(index, Count - 1)), Nothing)
            _owner.Invalidate()
        End Sub
    End Class

    Public Class FATabStrip
        Inherits Control
        Implements ISupportInitialize

        Private Const HeaderHeight As Integer = 24
        Private _selected As FATabStripItem
        Private ReadOnly _items As FATabStripItemCollection

        Public Event TabStripItemClosing As TabStripItemClosingHandler

        Public Sub New()
            _items = New FATabStripItemCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Items As FATabStripItemCollection
            Get
                Return _items
            End Get
        End Property

        Public Property SelectedItem As FATabStripItem
            Get
                Return _selected
            End Get
            Set(value As FATabStripItem)
                If value IsNot Nothing AndAlso Not _items.Contains(value) Then Return
                _selected = value
                For Each it As FATabStripItem In _items
                    it.Visible = it Is value
                    it.Selected = it Is value
                Next
                PerformLayout()
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(True)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            For Each it As FATabStripItem In _items
                it.SetBounds(1, HeaderHeight, Math.Max(0, Width - 2), Math.Max(0, Height - HeaderHeight - 1))
            Next
        End Sub

        ''' <summary>
        ''' Each closable tab gets its own close cross here, and the header rectangles are
        ''' recomputed on every paint. The library's strip instead has one close button and a
        ''' tab-list menu glyph at its right end, and these act on the selected item. Tabs that run
        ''' past the right edge are still painted here; IsDrawn only records that they are clipped.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Control)
            Dim x As Integer = 2
            For Each it As FATabStripItem In _items
                Dim w As Integer = TextRenderer.MeasureText(it.Title, Font).Width + 16 + If(it.CanClose, 16, 0)
                it.HeaderRect = New Rectangle(x, 3, w, HeaderHeight - 3)
                it.IsDrawn = it.HeaderRect.Right <= Width
                it.CloseRect = If(it.CanClose, New Rectangle(it.HeaderRect.Right - 18, 7, 12, 12), Rectangle.Empty)
                Using b As New SolidBrush(If(it Is _selected, SystemColors.Window, SystemColors.ControlLight))
                    g.FillRectangle(b, it.HeaderRect)
                End Using
                g.DrawRectangle(SystemPens.ControlDark, it.HeaderRect)
                TextRenderer.DrawText(g, it.Title, Font, New Rectangle(x + 8, 3, w - 8 - If(it.CanClose, 16, 0), HeaderHeight - 3), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                If it.CanClose Then
                    g.DrawLine(SystemPens.ControlDarkDark, it.CloseRect.Left + 2, it.CloseRect.Top + 2, it.CloseRect.Right - 2, it.CloseRect.Bottom - 2)
                    g.DrawLine(SystemPens.ControlDarkDark, it.CloseRect.Right - 2, it.CloseRect.Top + 2, it.CloseRect.Left + 2, it.CloseRect.Bottom - 2)
                End If
                x += w + 1
            Next
            g.DrawRectangle(SystemPens.ControlDark, 0, HeaderHeight - 1, Width - 1, Height - HeaderHeight)
        End Sub

        ''' <summary>
        ''' Only TabStripItemClosing is raised here. Selecting a tab raises no selection-changed
        ''' event, although the library's strip has one (TabStripItemSelectionChanged).
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each it As FATabStripItem In _items.ToArray()
                If it.CanClose AndAlso it.CloseRect.Contains(e.Location) Then
                    Dim args As New TabStripItemClosingEventArgs(it)
                    RaiseEvent TabStripItemClosing(args)
                    If Not args.Cancel Then _items.Remove(it)
                    Return
                End If
                If it.HeaderRect.Contains(e.Location) Then
                    SelectedItem = it
                    Return
                End If
            Next
        End Sub
    End Class

End Namespace
