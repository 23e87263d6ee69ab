' Owner-drawn tab strip that paints each tab itself, highlights the tab under the mouse, and shows
' a close button on the selected and hovered tabs. Mouse moves ask the native control which tab is
' under the pointer and store that as the hot index, which repaints on change. Painting reads the
' hot index to decide which tabs get a highlight and a button. Left clicks are caught in WndProc
' before the base control sees them: a click inside the hot tab's close rectangle removes a page
' from the main form's tab control, asking to save first when its title ends in an asterisk. Font
' changes hand a GDI font handle to the native control, and this class owns and frees that handle.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Public Class TabControl : Inherits System.Windows.Forms.TabControl
    Private Const WM_NULL As Integer = 0
    Private Const WM_SETFONT As Integer = &H30
    Private Const WM_FONTCHANGE As Integer = &H1D
    ''' <summary>
    ''' 0x201 is the Win32 left-button-down message.
    ''' </summary>
    Private Const WM_MOUSEDOWN As Integer = &H201
    Private Const TCM_FIRST As Integer = &H1300
    ''' <summary>
    ''' Tab control messages are numbered from TCM_FIRST, so these are offsets 13 and 43 from it.
    ''' </summary>
    Private Const TCM_HITTEST As Integer = TCM_FIRST + 13
    Private Const TCM_SETPADDING As Integer = TCM_FIRST + 43

<DllImport("user32.dll")> _
Private Shared Function SendMessage(hWnd As IntPtr, msg As Int32, wParam As IntPtr, lParam As IntPtr) As IntPtr
End Function

''' <summary>
''' The ByRef overload passes a pointer to the structure, as TCM_HITTEST needs, and returns the hit
''' tab index or -1.
''' </summary>
<DllImport("user32.dll")> _
Private Shared Function SendMessage(hwnd As IntPtr, msg As Int32,
wParam As IntPtr, ByRef lParam As TCHITTESTINFO) As Int32
End Function

<DllImport("gdi32.dll")> _
Private Shared Function DeleteObject(hObject As IntPtr) As Boolean
End Function

    ''' <summary>
    ''' GDI font handle currently given to the native control; this class must delete it, once in
    ''' OnFontChanged when it is replaced and once in Dispose.
    ''' </summary>
    Private _hFont As IntPtr = IntPtr.Zero

    Protected Overrides Sub Dispose(disposing As Boolean)
        If _hFont <> IntPtr.Zero Then
            DeleteObject(_hFont)
            _hFont = IntPtr.Zero
        End If
        MyBase.Dispose(disposing)
    End Sub

    <Flags()> _
    Private Enum TCHITTESTFLAGS
        TCHT_NOWHERE = 1
        TCHT_ONITEMICON = 2
        TCHT_ONITEMLABEL = 4
        TCHT_ONITEM = TCHT_ONITEMICON Or TCHT_ONITEMLABEL
    End Enum

    ''' <summary>
    ''' Field order matches the native hit-test record: a point followed by the flags the control
    ''' fills in.
    ''' </summary>
    Private Structure TCHITTESTINFO
        Dim pt As Point
        Dim flags As TCHITTESTFLAGS
    End Structure

    <DefaultValue(False), RefreshProperties(RefreshProperties.All)> _
    Public Property HideTabs() As Boolean
        Get
            Return _hideTabs
        End Get
        Set(value As Boolean)
            If (_hideTabs = value) Then Return

            _hideTabs = value

            ' Hidden tabs need multiline mode, so turning HideTabs on also forces Multiline, and
            ' the Multiline property then keeps it true.
            If value Then Multiline = True

            UpdateStyles()
        End Set
    End Property
    Private _hideTabs As Boolean

    <RefreshProperties(RefreshProperties.All)> _
    Public Overloads Property Multiline() As Boolean
        Get ' depends on TabControl.HideTabs
            If HideTabs Then Return True
            Return MyBase.Multiline
        End Get
        Set(value As Boolean)
            If HideTabs Then
                MyBase.Multiline = True
            Else
                MyBase.Multiline = value
            End If
        End Set
    End Property
    ' HideTabs interfers with the Multiline property

    Public Overrides ReadOnly Property DisplayRectangle() As Rectangle
        Get
            If HideTabs Then
                ' With tabs hidden, pages get the whole control, as no strip is reserved.
                Return New Rectangle(0, 0, Width, Height)
            End If

            Dim ItemHeight As Integer
            Select Case Alignment
                Case TabAlignment.Top, TabAlignment.Bottom
                    ItemHeight = ItemSize.Height
                Case Else
                    ItemHeight = ItemSize.Width
            End Select

            Dim PageHeight As Integer
            If Appearance = TabAppearance.Normal Then
                ' Example: top alignment, normal appearance, item height 20, one row gives
                ' PageHeight 25 and a page rectangle of (4, 25, Width-8, Height-29).
                PageHeight = 5 + ItemHeight * RowCount
            Else
                PageHeight = (3 + ItemHeight) * RowCount
            End If

            Select Case Alignment
                Case TabAlignment.Top
                    Return New Rectangle(4, PageHeight, Width - 8, Height - PageHeight - 4)
                Case TabAlignment.Bottom
                    Return New Rectangle(4, 4, Width - 8, Height - PageHeight - 4)
                Case TabAlignment.Left
                    Return New Rectangle(PageHeight, 4, Width - PageHeight - 4, Height - 8)
                Case TabAlignment.Right
                    Return New Rectangle(4, 4, Width - PageHeight - 4, Height - 8)
            End Select
        End Get
    End Property
    Public Sub New()
        MyBase.New()

        ' UserPaint with AllPaintingInWmPaint routes all drawing through OnPaintBackground and
        ' OnPaint below; double buffering avoids flicker when hover invalidates the control.
        Me.SetStyle(ControlStyles.ResizeRedraw Or _
          ControlStyles.UserPaint Or _
          ControlStyles.AllPaintingInWmPaint Or _
          ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' The close button is a square whose side equals the font height. This size also sets the
    ''' extra tab padding, the text space reserved in each tab and the click rectangle.
    ''' </summary>
    Private ReadOnly Property CloseButtonHeight() As Integer
        Get
            Return FontHeight
        End Get
    End Property

    Private _hotTabIndex As Integer = -1
    Private Property HotTabIndex() As Integer
        Get
            Return Me._hotTabIndex
        End Get
        Set(Value As Integer)
            ' Invalidating only on a real change keeps mouse moves within one tab from repainting.
            If Me._hotTabIndex <> Value Then
                _hotTabIndex = Value
                Invalidate()
            End If
        End Set
    End Property

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        OnFontChanged(EventArgs.Empty) 'yes, this shouldn't be here, however this seems to be the best way to set my 
        '            CloseButtonHeight as related to the font height

    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        ' The old handle is deleted only after the control has the new one, so the control never
        ' holds a deleted font; lParam -1 is non-zero, asking it to redraw.
        Dim oldFont As IntPtr = _hFont
        _hFont = Font.ToHfont()
        SendMessage(Handle, WM_SETFONT, _hFont, New IntPtr(-1))
        If oldFont <> IntPtr.Zero Then DeleteObject(oldFont)
        SendMessage(Handle, WM_FONTCHANGE, IntPtr.Zero, IntPtr.Zero)

        UpdateStyles()
    End Sub

    Protected Overrides Sub OnMouseMove(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        Dim hti As New TCHITTESTINFO With {.pt = New Point(e.X, e.Y)}
        ' A result of -1 (no tab under the point) clears the hover highlight.
        HotTabIndex = SendMessage(Handle, TCM_HITTEST, IntPtr.Zero, hti)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        HotTabIndex = -1
    End Sub

    Protected Overrides Sub OnPaintBackground(pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pevent)
        For index As Integer = 0 To TabCount - 1
            DrawTabBackground(pevent.Graphics, index)

        Next index
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        For index As Integer = 0 To TabCount - 1
            DrawTabContent(e.Graphics, index)
        Next index
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = TCM_SETPADDING Then
            ' Every padding request is widened by half the close button size so tabs grow to fit
            ' the button; example: Padding.X 6 and button height 13 send 12.
            m.LParam = MAKELPARAM(Padding.X + CloseButtonHeight \ 2, Padding.Y)
        End If

        If m.Msg = WM_MOUSEDOWN AndAlso Not DesignMode Then
            ' The pointer position is read again here because the hot index from the last mouse
            ' move decides which tab's button is tested.
            Dim p As Point = PointToClient(System.Windows.Forms.Cursor.Position)
            Dim r As Rectangle = GetCloseButtonRect(HotTabIndex)

            If r.Contains(p) Then
                ' These branches act on the main form's TabControl1, not necessarily on this
                ' instance.
                If FrmMain.TabControl1.TabCount = 1 Then
                    MsgBox("Can't close last tab!", MsgBoxStyle.Exclamation, "Close tab")

                    ' Exiting here also skips MyBase.WndProc, so the base control never sees the
                    ' click.
                    Exit Sub
                ElseIf FrmMain.TabControl1.TabPages(HotTabIndex).Text.EndsWith("*") Then
                    Dim result As MsgBoxResult = MsgBox("Save file?", MsgBoxStyle.YesNo, "Close tab")

                    ' Yes saves the tab as File > Save does; a save given up or failed keeps it.
                    ' No closes it without saving.
                    If result = MsgBoxResult.Yes Then
                        FrmMain.TabControl1.SelectedIndex = HotTabIndex
                        FrmMain.ITEM_CurrentFile.PerformClick()
                        ' Checking DocChanged after the save tells whether it took effect.
                        If DirectCast(FrmMain.TabControl1.SelectedTab, cTabPage).DocChanged Then Exit Sub
                    End If
                    FrmMain.TabControl1.TabPages.RemoveAt(HotTabIndex)
                    ' After a removal the last remaining page is selected.
                    FrmMain.TabControl1.SelectTab(FrmMain.TabControl1.TabPages.Count - 1)

                    I -= 1
                Else
                    FrmMain.TabControl1.TabPages.RemoveAt(HotTabIndex)
                    FrmMain.TabControl1.SelectTab(FrmMain.TabControl1.TabPages.Count - 1)

                    I -= 1
                End If

                ' Turning the message into WM_NULL makes the base control ignore the click, so it
                ' does not select the tab that was just closed.
                m.Msg = WM_NULL
            End If
        End If

        MyBase.WndProc(m)
    End Sub
    Dim I As Integer
    Private Function MAKELPARAM(lo As Integer,
hi As Integer) As IntPtr
        ' And binds tighter than Or, so this is (hi << 16) Or (lo And &HFFFF); for example lo 10
        ' and hi 3 give 3*65536+10 = 196618.
        Return New IntPtr((hi << 16) Or
lo And &HFFFF)
    End Function

    Private Sub DrawTabBackground(gr As Graphics, id As Integer)
        If id = SelectedIndex Then
            gr.FillRectangle(Brushes.Gray, GetTabRect(id))
        ElseIf id = HotTabIndex Then
            Dim r As Rectangle = GetTabRect(id)
            ' DrawRectangle covers width+1 by height+1 pixels, so shrinking by one keeps the
            ' outline inside the tab.
            r.Width -= 1
            r.Height -= 1
            gr.DrawRectangle(Pens.Gray, r)
        End If
    End Sub
    Private Sub DrawTabContent(gr As Graphics, id As Integer)
        ' The close button appears on the selected tab and on the tab under the mouse.
        Dim showcloseButton As Boolean = (id = SelectedIndex OrElse id = HotTabIndex)
        Dim vertical As Boolean = (Alignment >= TabAlignment.Left)
        Dim tabImage As Image = Nothing
        If Not ImageList Is Nothing Then
            Dim page As TabPage = TabPages(id)
            If page.ImageIndex > -1 AndAlso page.ImageIndex < ImageList.Images.Count Then
                tabImage = ImageList.Images(page.ImageIndex)
            End If
            ' When both are valid, ImageKey overrides ImageIndex because it is checked second.
            If Not String.IsNullOrEmpty(page.ImageKey) AndAlso ImageList.Images.ContainsKey(page.ImageKey) Then
                tabImage = ImageList.Images(page.ImageKey)
            End If
        End If

        Dim r As Rectangle
        r = GetTabRect(id)
        ' Mono's strip puts a tab that has scrolled out to the left of its one row at x -1, with no
        ' height once the row is laid out again: that tab is not shown, so it is not drawn.
        If r.X < 0 Then Exit Sub

        Dim bounds As Rectangle
        If Not vertical Then
            bounds = New Rectangle(Point.Empty, r.Size)
        Else
            ' Side tabs are drawn lying flat, with width and height swapped, and rotated
            ' afterwards.
            bounds = New Rectangle(0, 0, r.Height, r.Width)
        End If

        Dim textBounds As Rectangle = bounds
        ' FontHeight equals the close button width, so text never runs under the button.
        textBounds.Width -= FontHeight
        If Not tabImage Is Nothing Then
            textBounds.Width -= tabImage.Width
            textBounds.X += tabImage.Width
        End If

        Dim textColor As Color = If(id = SelectedIndex, Color.White, ForeColor)
        Dim tabBackColor As Color = If(id = SelectedIndex, Color.Gray, BackColor)

        Using bmp As New Bitmap(bounds.Width, bounds.Height)
            Using bmpGraphics As Graphics = Graphics.FromImage(bmp)
                TextRenderer.DrawText(bmpGraphics, TabPages(id).Text, Font, textBounds, textColor, tabBackColor)
                If showcloseButton Then
                    Dim closeButtonBounds As Rectangle = New Rectangle(bounds.Right - CloseButtonHeight, 0, CloseButtonHeight, CloseButtonHeight)
                    ' The button sits 2 pixels in from the right edge and is centred vertically;
                    ' example: tab height 20 and button 13 move it down (20-13)\2 = 3.
                    closeButtonBounds.Offset(-2, (bounds.Height - closeButtonBounds.Height) \ 2)
                    DrawCloseButton(bmpGraphics, closeButtonBounds)
                End If


                If Not tabImage Is Nothing Then
                    Dim imageBounds As Rectangle = New Rectangle(Padding.X, 0, tabImage.Width, tabImage.Height)
                    imageBounds.Offset(0, (bounds.Height - imageBounds.Height) \ 2)
                    bmpGraphics.DrawImage(tabImage, imageBounds)
                End If
            End Using
            If vertical Then
                If Alignment = TabAlignment.Left Then
                    ' A 270-degree turn suits tabs on the left side and a 90-degree turn suits
                    ' tabs on the right, then the bitmap is drawn into the real tab rectangle.
                    bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Else
                    bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                End If
            End If
            gr.DrawImage(bmp, r)
        End Using
    End Sub

    Private Sub DrawCloseButton(gr As Graphics, bounds As Rectangle)
        gr.FillRectangle(Brushes.Red, bounds)


        Using buttonFont As New Font("Marlett", Me.Font.Size, FontStyle.Bold)
            ' Draws the letter r in the Marlett symbol font, white on red and centred with no text
            ' padding.
            TextRenderer.DrawText(gr, "r", buttonFont, bounds, Color.White, Color.Red, TextFormatFlags.HorizontalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
        End Using
    End Sub

    Private Function GetCloseButtonRect(id As Integer) As Rectangle
        Try

            Dim r As Rectangle = GetTabRect(id)
            Dim r2 As New Rectangle(r.Left, r.Top, CloseButtonHeight, CloseButtonHeight)
            ' The button starts at the tab's top-left corner. Left tabs centre it horizontally at
            ' the top, Right tabs centre it horizontally at the bottom, and Top and Bottom tabs
            ' put it at the right edge centred vertically. Example: an 80x20 top tab with button
            ' 13 is offset by (67, 3).
            Select Case Alignment
                Case TabAlignment.Left
                    r2.Offset((r.Width - r2.Width) \ 2, 0)
                Case TabAlignment.Right
                    r2.Offset((r.Width - r2.Width) \ 2, (r.Height - r2.Height))
                Case Else
                    r2.Offset(r.Width - r2.Width, (r.Height - r2.Height) \ 2)
            End Select

            ' GetTabRect throws for an index outside the pages, such as -1. The exception is
            ' caught, so the function then returns an empty rectangle, which contains no point,
            ' and the click is ignored.
            Return r2

        Catch ex As Exception
        End Try
    End Function
End Class
