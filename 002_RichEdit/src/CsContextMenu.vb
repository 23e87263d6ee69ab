' Context menu that paints itself with CsColorTable's flat colours and black text, and switches to
' ClearType grid-fitted text before the base painting runs.
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Class CsContextMenu
    Inherits ContextMenuStrip
    Public Sub New()
        Renderer = New ToolStripProfessionalRenderer(New CsColorTable())
        ForeColor = Color.Black
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        MyBase.OnPaint(e)
    End Sub
End Class
