' Stands in for user32.dll's SendMessage/SendMessageA and LockWindowUpdate (through
' libuser32.so, see winapi.c), answering for the WinForms control that owns the handle.
Public Module User32

    Private Locked As IntPtr

    Public Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As IntPtr) As Integer
        Dim c = Control.FromHandle(hWnd), box = TryCast(c, TextBoxBase), w = wParam.ToInt32()
        Select Case msg
            Case &HC9, &HC1 ' EM_LINEFROMCHAR, EM_LINELENGTH: the line of a character index, -1 the caret's
                If box Is Nothing Then Return 0
                Dim line = box.GetLineFromCharIndex(If(w = -1, box.SelectionStart, w))
                If msg = &HC9 Then Return line
                Dim start = box.GetFirstCharIndexFromLine(line), [next] = box.GetFirstCharIndexFromLine(line + 1)
                Return box.Text.Substring(start, If([next] < 0, box.TextLength, [next]) - start).TrimEnd(ControlChars.Cr, ControlChars.Lf).Length
            Case &HBB ' EM_LINEINDEX: first character index of a line, -1 the caret's
                If box Is Nothing Then Return 0
                Return box.GetFirstCharIndexFromLine(If(w = -1, box.GetLineFromCharIndex(box.SelectionStart), w))
            Case &H130D ' TCM_HITTEST: lParam points to TCHITTESTINFO (x, y, flags)
                Dim tabs = TryCast(c, TabControl), pt As New Point(Marshal.ReadInt32(lParam), Marshal.ReadInt32(lParam, 4)), hit = -1
                If tabs IsNot Nothing Then hit = Enumerable.Range(0, tabs.TabCount).Where(Function(i) tabs.GetTabRect(i).Contains(pt)).DefaultIfEmpty(-1).First()
                Marshal.WriteInt32(lParam, 8, If(hit < 0, 1, 6)) ' TCHT_NOWHERE, TCHT_ONITEM
                Return hit
            Case &H30, &H1D ' WM_SETFONT (redraw when lParam is nonzero), WM_FONTCHANGE
                ' Mono's controls measure and draw with their Font already; only the redraw is left.
                If c IsNot Nothing AndAlso (msg = &H1D OrElse lParam <> IntPtr.Zero) Then c.Invalidate()
        End Select
        Return 0
    End Function

    ' One window at a time may be locked; unlocking redraws it.
    Public Function LockWindowUpdate(hWndLock As IntPtr) As Integer
        If hWndLock <> IntPtr.Zero Then
            If Locked <> IntPtr.Zero Then Return 0
            Locked = hWndLock
        ElseIf Locked <> IntPtr.Zero Then
            Dim c = Control.FromHandle(Locked)
            Locked = IntPtr.Zero
            If c IsNot Nothing Then c.Invalidate(True)
        End If
        Return 1
    End Function

End Module
