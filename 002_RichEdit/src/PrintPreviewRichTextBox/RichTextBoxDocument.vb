Imports System.Drawing.Printing

Namespace PrintPreviewRichTextBox
    ''' <summary>
    ''' Prints the text of a RichTextBox in its font and colour, page after page inside the margins,
    ''' with Header above and Footer below the margins. A tab in Header puts the text after it at
    ''' the right edge.
    ''' </summary>
    Public Class RichTextBoxDocument
        Inherits PrintDocument

        Private ReadOnly _rtb As RichTextBox
        Private _pos As Integer
        Public Property Header As String = ""
        Public Property Footer As String = ""

        Public Sub New(ByVal rtb As RichTextBox)
            _rtb = rtb
        End Sub

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            _pos = 0
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim font As Font = _rtb.Font
            Using sf As New StringFormat, brush As New SolidBrush(_rtb.ForeColor)
                If Header <> "" Then
                    Dim parts() As String = Header.Split(vbTab(0))
                    Dim band As New RectangleF(area.Left, area.Top - font.Height - 10, area.Width, font.Height)
                    g.DrawString(parts(0), font, Brushes.Black, band, sf)
                    If parts.Length > 1 Then
                        sf.Alignment = StringAlignment.Far
                        g.DrawString(parts(1), font, Brushes.Black, band, sf)
                        sf.Alignment = StringAlignment.Near
                    End If
                End If
                If Footer <> "" Then
                    sf.Alignment = StringAlignment.Center
                    g.DrawString(Footer, font, Brushes.Black, New RectangleF(area.Left, area.Bottom + 10, area.Width, font.Height), sf)
                    sf.Alignment = StringAlignment.Near
                End If
                ' A page is measured from at most 10000 characters of what is left.
                sf.Trimming = StringTrimming.Word
                Dim chunk As String = _rtb.Text.Substring(_pos, Math.Min(10000, _rtb.TextLength - _pos))
                Dim fitted As Integer, lines As Integer
                g.MeasureString(chunk, font, New SizeF(area.Width, area.Height), sf, fitted, lines)
                g.DrawString(chunk.Substring(0, fitted), font, brush, area, sf)
                _pos += fitted
                e.HasMorePages = fitted > 0 And _pos < _rtb.TextLength
            End Using
        End Sub

        ''' <summary>
        ''' Draws every page on a white bitmap, one pixel per hundredth of an inch, so the preview
        ''' needs no printer. The paper and margins are the printer's, or Letter with one-inch
        ''' margins when no printer is installed.
        ''' </summary>
        Friend Sub RenderPages(ByVal pages As CoolPrintPreview.PageImageList)
            Dim paper As New Rectangle(0, 0, 850, 1100)
            Dim margin As New Rectangle(100, 100, 650, 900)
            Try
                Dim ps As PaperSize = DefaultPageSettings.PaperSize
                Dim m As Margins = DefaultPageSettings.Margins
                paper = New Rectangle(0, 0, ps.Width, ps.Height)
                margin = New Rectangle(m.Left, m.Top, ps.Width - m.Left - m.Right, ps.Height - m.Top - m.Bottom)
            Catch ex As InvalidPrinterException
            End Try
            OnBeginPrint(New PrintEventArgs)
            Dim more As Boolean = True
            While more
                Dim bmp As New Bitmap(paper.Width, paper.Height)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(g, margin, paper, Nothing)
                    OnPrintPage(e)
                    more = e.HasMorePages
                End Using
                pages.Add(bmp)
            End While
            OnEndPrint(New PrintEventArgs)
        End Sub
    End Class
End Namespace
