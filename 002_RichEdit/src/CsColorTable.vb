' Supplies the colours a ToolStripProfessionalRenderer uses for menus, flattening them to one
' near-white shade. Every override returns the shared BackColor except three: the menu outline and
' the separators use dark gray, and a highlighted item uses a mid gray. Because the image margin's
' begin, middle and end gradient stops all return the same colour, the margin is painted as a flat
' band rather than a gradient. CsContextMenu passes an instance of this table to its renderer.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Class CsColorTable
    Inherits ProfessionalColorTable
    ''' <summary>
    ''' Near-white shade (248 on each channel) shared by the checked, pressed, margin and drop-down
    ''' backgrounds and by the item and button borders, so they blend into one surface.
    ''' </summary>
    Private BackColor As Color = Color.FromArgb(248, 248, 248)
    Public Overrides ReadOnly Property ButtonSelectedBorder() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property CheckBackground() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property CheckPressedBackground() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property CheckSelectedBackground() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property ImageMarginGradientBegin() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property ImageMarginGradientEnd() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property ImageMarginGradientMiddle() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property MenuBorder() As System.Drawing.Color
        Get
            Return Color.DarkGray
        End Get
    End Property
    Public Overrides ReadOnly Property MenuItemBorder() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
    Public Overrides ReadOnly Property MenuItemSelected() As System.Drawing.Color
        Get
            Return Color.FromArgb(192, 192, 192)
        End Get
    End Property
    Public Overrides ReadOnly Property SeparatorDark() As System.Drawing.Color
        Get
            Return Color.DarkGray
        End Get
    End Property
    Public Overrides ReadOnly Property ToolStripDropDownBackground() As System.Drawing.Color
        Get
            Return BackColor
        End Get
    End Property
End Class
