' Stand-in for FastColoredTextBoxNS's exporters and printing (ExportToHTML, PrintDialogSettings, the
' Rtf property and Print), written from Mini SC Edit's callers: the document with the colours its
' styles give, as HTML or RTF, and as a printed document shown in a print preview.
Imports System.Drawing.Printing

Namespace FastColoredTextBoxNS

    ''' <summary>
    ''' Only the title, header and footer are held here. The library's settings also have switches
    ''' for its page-setup, print and preview dialogs, and none of these exist in this stub.
    ''' </summary>
    Public Class PrintDialogSettings
        Public Property Title As String = ""
        ''' <summary>Codes: &amp;w title, &amp;p page, &amp;d date, &amp;t time; &amp;b right-aligns what follows, &amp;b..&amp;b centres.</summary>
        Public Property Header As String = ""
        Public Property Footer As String = ""
    End Class

    ''' <summary>
    ''' The library's exporter can also include line numbers; no such option exists here.
    ''' </summary>
    Public Class ExportToHTML
        Public Property UseBr As Boolean = True
        Public Property UseNbsp As Boolean = True
        Public Property UseForwardNbsp As Boolean
        Public Property UseStyleTag As Boolean = True

        Public Function GetHtml(tb As FastColoredTextBox) As String
            Dim css As New List(Of String)()
            Dim body As New StringBuilder()
            Dim text As String = tb.RawText
            Dim i As Integer = 0
            Dim lineStart As Boolean = True
            While i < text.Length
                Dim f, b As Color
                tb.StyleColors(i, f, b)
                Dim j As Integer = i
                Dim run As New StringBuilder()
                Do
                    Dim c As Char = text(j)
                    Select Case c
                        Case vbLf(0)
                            run.Append(If(UseBr, "<br>" & vbLf, vbLf))
                        Case " "c
                            run.Append(If(UseNbsp OrElse (UseForwardNbsp AndAlso lineStart), "&nbsp;", " "))
                        Case vbTab(0)
                            run.Append(If(UseNbsp OrElse (UseForwardNbsp AndAlso lineStart), "&nbsp;&nbsp;&nbsp;&nbsp;", vbTab))
                        Case "<"c
                            run.Append("&lt;")
                        Case ">"c
                            run.Append("&gt;")
                        Case "&"c
                            run.Append("&amp;")
                        Case """"c
                            run.Append("&quot;")
                        Case Else
                            run.Append(c)
                    End Select
                    lineStart = c = vbLf(0) OrElse (lineStart AndAlso (c = " "c OrElse c = vbTab(0)))
                    j += 1
                    If j >= text.Length Then Exit Do
                    Dim f2, b2 As Color
                    tb.StyleColors(j, f2, b2)
                    If f2 <> f OrElse b2 <> b Then Exit Do
                Loop
                Dim decl As String = If(f.IsEmpty, "", "color:" & ColorTranslator.ToHtml(Color.FromArgb(f.ToArgb())) & ";") & If(b.IsEmpty, "", "background-color:" & ColorTranslator.ToHtml(Color.FromArgb(255, b)) & ";")
                If decl = "" Then
                    body.Append(run)
                ElseIf UseStyleTag Then
                    If Not css.Contains(decl) Then css.Add(decl)
                    body.Append("<span class=""fctb" & css.IndexOf(decl) & """>").Append(run).Append("</span>")
                Else
                    body.Append("<span style=""" & decl & """>").Append(run).Append("</span>")
                End If
                i = j
            End While
            Dim sb As New StringBuilder()
            If UseStyleTag Then
                sb.Append("<style type=""text/css"">" & vbLf)
                For k As Integer = 0 To css.Count - 1
                    sb.Append(".fctb" & k & "{ " & css(k) & " }" & vbLf)
                Next
                sb.Append("</style>" & vbLf)
            End If
            sb.Append("<div style=""font-family: " & tb.Font.FontFamily.Name & ", monospace; font-size: " & tb.Font.SizeInPoints & "pt; color: " & ColorTranslator.ToHtml(Color.FromArgb(tb.ForeColor.ToArgb())) & "; background-color: " & ColorTranslator.ToHtml(Color.FromArgb(tb.BackColor.ToArgb())) & ";" & If(UseBr, "", " white-space: pre;") & """>")
            sb.Append(body).Append("</div>")
            Return sb.ToString()
        End Function
    End Class

    Friend Module Export

        ''' <summary>The document as RTF, in the colours its styles give.</summary>
        Friend Function BuildRtf(tb As FastColoredTextBox) As String
            Dim colors As New List(Of Color) From {Color.FromArgb(tb.ForeColor.ToArgb())}
            Dim body As New StringBuilder()
            Dim text As String = tb.RawText
            Dim lastF As Integer = -1, lastB As Integer = -1
            For i As Integer = 0 To text.Length - 1
                Dim f, b As Color
                tb.StyleColors(i, f, b)
                Dim fi As Integer = If(f.IsEmpty, 0, IndexOf(colors, f))
                Dim bi As Integer = If(b.IsEmpty, 0, IndexOf(colors, Color.FromArgb(255, b)))
                If fi <> lastF Then body.Append("\cf" & (fi + 1) & " ")
                If bi <> lastB Then body.Append(If(bi = 0, "\highlight0 ", "\highlight" & (bi + 1) & " "))
                lastF = fi
                lastB = bi
                Dim c As Char = text(i)
                Select Case c
                    Case "\"c, "{"c, "}"c
                        body.Append("\" & c)
                    Case vbLf(0)
                        body.Append("\par" & vbCrLf)
                    Case vbTab(0)
                        body.Append("\tab ")
                    Case Else
                        If AscW(c) > 127 Then
                            body.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?")
                        Else
                            body.Append(c)
                        End If
                End Select
            Next
            Dim sb As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fmodern " & tb.Font.FontFamily.Name & ";}}" & vbCrLf & "{\colortbl ;")
            For Each c As Color In colors
                sb.Append("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
            Next
            sb.Append("}" & vbCrLf & "\f0\fs" & CInt(tb.Font.SizeInPoints * 2) & " ").Append(body).Append("\par" & vbCrLf & "}")
            Return sb.ToString()
        End Function

        Private Function IndexOf(colors As List(Of Color), c As Color) As Integer
            Dim k As Integer = colors.FindIndex(Function(x) x.ToArgb() = c.ToArgb())
            If k >= 0 Then Return k
            colors.Add(c)
            Return colors.Count - 1
        End Function

        ''' <summary>
        ''' Only &amp;&amp;, &amp;w, &amp;p, &amp;d and &amp;t are replaced here. The library prints
        ''' through the browser's page-setup codes, so codes such as &amp;P (page count) or &amp;u
        ''' are shown here exactly as typed.
        ''' </summary>
        Private Function Fill(code As String, title As String, page As Integer) As String
            Return code.Replace("&&", ChrW(1)).Replace("&w", title).Replace("&p", page.ToString()).Replace("&d", Date.Now.ToShortDateString()).Replace("&t", Date.Now.ToShortTimeString()).Replace(ChrW(1), "&")
        End Function

        ''' <summary>Draws a header or footer: text before &amp;b left, between &amp;b..&amp;b centred, after the last &amp;b right.</summary>
        Private Sub DrawBand(g As Graphics, code As String, title As String, page As Integer, font As Font, r As RectangleF)
            Dim parts As String() = Fill(If(code, ""), title, page).Split({"&b"}, StringSplitOptions.None)
            Dim aligns As StringAlignment() = If(parts.Length = 1, {StringAlignment.Near}, If(parts.Length = 2, {StringAlignment.Near, StringAlignment.Far}, {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}))
            For k As Integer = 0 To Math.Min(parts.Length, 3) - 1
                Using sf As New StringFormat() With {.Alignment = aligns(k)}
                    g.DrawString(parts(k), font, Brushes.Black, r, sf)
                End Using
            Next
        End Sub

        ''' <summary>Draws one page: header, as much of rest as fits, footer; returns what is left.</summary>
        Private Function DrawPage(g As Graphics, m As Rectangle, rest As String, page As Integer, tb As FastColoredTextBox, settings As PrintDialogSettings) As String
            Using f As New Font(tb.Font.FontFamily, 10.0F), hf As New Font(FontFamily.GenericSansSerif, 9.0F)
                Dim hh As Single = hf.GetHeight(g)
                DrawBand(g, settings.Header, settings.Title, page, hf, New RectangleF(m.Left, m.Top - hh * 2, m.Width, hh))
                DrawBand(g, settings.Footer, settings.Title, page, hf, New RectangleF(m.Left, m.Bottom + hh, m.Width, hh))
                Dim chars, linesFilled As Integer
                g.MeasureString(rest, f, m.Size, StringFormat.GenericTypographic, chars, linesFilled)
                If chars = 0 AndAlso rest.Length > 0 Then chars = rest.Length
                g.DrawString(rest.Substring(0, chars), f, Brushes.Black, m, StringFormat.GenericTypographic)
                Return rest.Substring(chars)
            End Using
        End Function

        ''' <summary>A print document of the text with the settings' header and footer, shown in a print preview
        ''' (Mono's own preview needs an installed printer, so the pages are drawn here); Print sends the document on.</summary>
        Friend Sub Print(tb As FastColoredTextBox, settings As PrintDialogSettings)
            Dim doc As New PrintDocument() With {.DocumentName = settings.Title}
            Dim restP As String = "", pageP As Integer = 0
            AddHandler doc.BeginPrint, Sub()
                                           restP = tb.RawText.Replace(vbTab, "    ")
                                           pageP = 0
                                       End Sub
            AddHandler doc.PrintPage, Sub(s, e)
                                          pageP += 1
                                          restP = DrawPage(e.Graphics, e.MarginBounds, restP, pageP, tb, settings)
                                          e.HasMorePages = restP.Length > 0
                                      End Sub
            Using dlg As New Form() With {.Text = "Print preview - " & settings.Title, .Name = "PrintPreview", .Width = 520, .Height = 640, .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False}
                Dim pagesPanel As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
                Dim bar As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .Height = 32}
                Dim btPrint As New Button() With {.Text = "Print", .Name = "btPrint"}, btClose As New Button() With {.Text = "Close", .Name = "btClose", .DialogResult = DialogResult.Cancel}
                AddHandler btPrint.Click, Sub()
                                              Try
                                                  doc.Print()
                                              Catch ex As Exception
                                                  MessageBox.Show(dlg, ex.Message, dlg.Text)
                                              End Try
                                          End Sub
                bar.Controls.AddRange({btPrint, btClose})
                dlg.Controls.Add(pagesPanel)
                dlg.Controls.Add(bar)
                dlg.CancelButton = btClose
                Dim rest As String = tb.RawText.Replace(vbTab, "    "), page As Integer = 0
                Do
                    page += 1
                    Dim bmp As New Bitmap(827, 1169)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        rest = DrawPage(g, New Rectangle(100, 100, 627, 969), rest, page, tb, settings)
                    End Using
                    pagesPanel.Controls.Add(New PictureBox() With {.Image = bmp, .SizeMode = PictureBoxSizeMode.Zoom, .Size = New Size(414, 585), .Margin = New Padding(20), .Name = "page" & page})
                Loop While rest.Length > 0
                dlg.ShowDialog(tb.FindForm())
                For Each pb As PictureBox In pagesPanel.Controls
                    pb.Image.Dispose()
                Next
            End Using
        End Sub

    End Module

End Namespace
