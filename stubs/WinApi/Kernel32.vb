' Stands in for kernel32.dll's INI file functions GetPrivateProfileStringW and
' WritePrivateProfileStringW (through libkernel32.so, see winapi.c).
Public Module Kernel32

    Public Function GetPrivateProfileString(lpAppName As IntPtr, lpKeyName As IntPtr, lpDefault As IntPtr, lpReturnedString As IntPtr, nSize As Integer, lpFileName As IntPtr) As Integer
        Dim section = Arg(lpAppName), key = Arg(lpKeyName), lines = ReadLines(Arg(lpFileName), Nothing, Nothing)
        If section Is Nothing Then
            ' All section names, each ended by a null character.
            Return Put(lpReturnedString, nSize, String.Concat(From l In lines Where SectionOf(l) IsNot Nothing Select SectionOf(l) & vbNullChar), True)
        End If
        Dim first = FindSection(lines, section), last = SectionEnd(lines, first)
        Dim keys = Enumerable.Range(first + 1, Math.Max(last - first - 1, 0)).Where(Function(i) KeyOf(lines(i)) IsNot Nothing)
        If key Is Nothing Then Return Put(lpReturnedString, nSize, String.Concat(keys.Select(Function(i) KeyOf(lines(i)) & vbNullChar)), True)
        For Each i In keys
            If String.Equals(KeyOf(lines(i)), key, StringComparison.OrdinalIgnoreCase) Then
                Dim value = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
                ' A value in matching quotes comes back without them.
                If value.Length > 1 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value.EndsWith(value(0)) Then value = value.Substring(1, value.Length - 2)
                Return Put(lpReturnedString, nSize, value, False)
            End If
        Next
        Return Put(lpReturnedString, nSize, If(Arg(lpDefault), "").TrimEnd(" "c), False)
    End Function

    Public Function WritePrivateProfileString(lpAppName As IntPtr, lpKeyName As IntPtr, lpString As IntPtr, lpFileName As IntPtr) As Integer
        Dim section = Arg(lpAppName), key = Arg(lpKeyName), value = Arg(lpString), file = Arg(lpFileName)
        If section Is Nothing OrElse file Is Nothing Then Return 0
        Dim enc As Encoding = Nothing, nl As String = Nothing, lines = ReadLines(file, enc, nl)
        Dim first = FindSection(lines, section), last = SectionEnd(lines, first)
        If key Is Nothing Then
            If first >= 0 Then lines.RemoveRange(first, last - first)
        Else
            Dim at = lines.FindIndex(first + 1, Math.Max(last - first - 1, 0), Function(l) String.Equals(KeyOf(l), key, StringComparison.OrdinalIgnoreCase))
            If value Is Nothing Then
                If at >= 0 Then lines.RemoveAt(at)
            ElseIf at >= 0 Then
                lines(at) = key & "=" & value
            ElseIf first >= 0 Then
                ' A new key goes after the section's last line that is not blank.
                Do While last > first + 1 AndAlso lines(last - 1).Trim() = ""
                    last -= 1
                Loop
                lines.Insert(last, key & "=" & value)
            Else
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            End If
        End If
        If lines.Count > 0 OrElse IO.File.Exists(file) Then IO.File.WriteAllText(file, String.Concat(lines.Select(Function(l) l & nl)), enc)
        Return 1
    End Function

    ' Mono passes a Declare's String (VBByRefStr) as a UTF-8 copy and builds the caller's new
    ' string from that buffer afterwards.
    Private Function Arg(p As IntPtr) As String
        Return If(p = IntPtr.Zero, Nothing, Marshal.PtrToStringAnsi(p))
    End Function

    ' A file that does not exist reads as no lines; new files are UTF-8 with CR LF line ends.
    Private Function ReadLines(file As String, ByRef enc As Encoding, ByRef nl As String) As List(Of String)
        Dim all = ""
        enc = New UTF8Encoding(False)
        If file IsNot Nothing AndAlso IO.File.Exists(file) Then
            Using r As New StreamReader(file, enc, True)
                all = r.ReadToEnd()
                enc = r.CurrentEncoding
            End Using
        End If
        nl = If(all.Contains(vbLf) AndAlso Not all.Contains(vbCrLf), vbLf, vbCrLf)
        Dim lines = all.Split({vbCrLf, vbLf}, StringSplitOptions.None).ToList()
        If lines.Last() = "" Then lines.RemoveAt(lines.Count - 1)
        Return lines
    End Function

    Private Function SectionOf(line As String) As String
        Dim t = line.Trim()
        If Not t.StartsWith("[") Then Return Nothing
        Return t.Substring(1, If(t.IndexOf("]"c) > 0, t.IndexOf("]"c), t.Length) - 1).Trim()
    End Function

    Private Function KeyOf(line As String) As String
        If line.IndexOf("="c) <= 0 OrElse SectionOf(line) IsNot Nothing Then Return Nothing
        Return line.Substring(0, line.IndexOf("="c)).Trim()
    End Function

    Private Function FindSection(lines As List(Of String), section As String) As Integer
        Return lines.FindIndex(Function(l) String.Equals(SectionOf(l), section.Trim(), StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function SectionEnd(lines As List(Of String), first As Integer) As Integer
        If first < 0 Then Return -1
        Dim i = lines.FindIndex(first + 1, Function(l) SectionOf(l) IsNot Nothing)
        Return If(i < 0, lines.Count, i)
    End Function

    ' Writes s as UTF-8 with its ending null (two for a cut list) in at most nSize bytes, cut at
    ' nSize - 1 bytes (nSize - 2 for a list); returns the characters written before the null.
    Private Function Put(buffer As IntPtr, nSize As Integer, s As String, list As Boolean) As Integer
        If nSize <= 0 Then Return 0
        Dim room = If(list, nSize - 2, nSize - 1), n = Math.Max(Math.Min(s.Length, room), 0)
        Do While n > 0 AndAlso Encoding.UTF8.GetByteCount(s.Substring(0, n)) > room
            n -= 1
        Loop
        Dim bytes = Encoding.UTF8.GetBytes(s.Substring(0, n) & New String(vbNullChar, If(list AndAlso n < s.Length, 2, 1)))
        Marshal.Copy(bytes, 0, buffer, Math.Min(bytes.Length, nSize))
        Return n
    End Function

End Module
