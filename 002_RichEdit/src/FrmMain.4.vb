' For each command-line argument, the extension chooses which of two menu items to click, and the
' title is rebuilt from the file name; each pass overwrites both, so the last argument wins.
#Region " Imports "

Imports System
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Methods "

    Private Sub OpenFilesByDoubleClicking()
        ' With no arguments, nothing changes.
        For Each stOpenFN As String In My.Application.CommandLineArgs
            Dim extension As String = Path.GetExtension(stOpenFN)
            ' The extension is matched without regard to case, so ".RTF" counts as rich text. A
            ' name without an extension gives "" and goes to Case Else.
            Select Case extension.ToLowerInvariant()
                ' ".rtb" shares the plain-text path with unknown extensions, while ".rtf", ".py"
                ' and ".reb" click the rich-text item.
                Case ".rtb"
                    ' PerformClick raises the item's Click event, running its handlers as a user
                    ' click would.
                    Me.ITEM_PlainText.PerformClick()
                    Me.Text = GetDoubleClickedFileName(stOpenFN) & " - RichEdit™"
                Case ".rtf"
                    Me.ITEM_RichText.PerformClick()
                    Me.Text = GetDoubleClickedFileName(stOpenFN) & " - RichEdit™"
                Case ".py"
                    Me.ITEM_RichText.PerformClick()
                    Me.Text = GetDoubleClickedFileName(stOpenFN) & " - RichEdit™"
                Case ".reb"
                    Me.ITEM_RichText.PerformClick()
                    Me.Text = GetDoubleClickedFileName(stOpenFN) & " - RichEdit™"
                Case Else
                    Me.ITEM_PlainText.PerformClick()
                    Me.Text = GetDoubleClickedFileName(stOpenFN) & " - RichEdit™"
            End Select

        Next 'file
    End Sub

#End Region

End Class
