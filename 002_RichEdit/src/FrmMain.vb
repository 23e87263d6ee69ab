' Declares the main form's state: the menu items it handles events for, strings and counters
' shared across its handlers, limits on how large a document may be for searches and views, and
' native Windows entry points. The Win32 region gives the form three edit-control messages sent
' through SendMessage, which fill the caret line's index, number and length held in _selLnx. It
' also imports calls to empty the Recycle Bin, to freeze and unfreeze a window's repainting, and
' to read and write INI-file keys. Constructors, event handlers and designer setup live in other
' parts of this partial class.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The menu items mix ToolStripMenuItem, used by a context menu strip, with the older MenuItem
    ''' type, so handlers for the two kinds work with different event and property sets.
    ''' </summary>
    Friend WithEvents CITEM_ReversedCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ASCIIBINToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BINASCIIToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CITEM_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_Replace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_SwapWithClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_ClearReadOnlyFlag As System.Windows.Forms.MenuItem
    Friend WithEvents MITEM_Clips As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ViewAll As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_ClearAll As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_Clips As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_CopyTo1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_CopyTo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_CopyTo3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_CopyTo4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_CopyTo5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CITEM_CopyTo6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PasteFrom1 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PasteFrom2 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PasteFrom3 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PasteFrom4 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PasteFrom5 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_PasteFrom6 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_LineIndent As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_BulletIndent As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_IncreaseIndent2 As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_DecreaseIndent2 As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_ReadOnlyFlag As System.Windows.Forms.MenuItem
    Friend WithEvents ITEM_CopyAppend As System.Windows.Forms.MenuItem
    Friend WithEvents CITEM_TabColor As System.Windows.Forms.MenuItem

    Dim fpwd As String
    Dim fname As String
    Dim fstring As String

    Dim prev As String
    Dim num As String
    Dim sc As String

    Dim spc As String

    Dim checkPrint As Integer

    ''' <summary>
    ''' Microsoft.VisualBasic.Collection indexes its items from 1, not 0.
    ''' </summary>
    Private colWindowList As Microsoft.VisualBasic.Collection

    'synth

    Public I As Integer

    Private theSettings As ApplicationSettings

#Region "Line Duplicator Class"

    ''' <summary>
    ''' The caret line's first character index (0), its line number (1) and its length (2).
    ''' </summary>
    Private _selLnx(2) As Integer
    Private _DupeString As String

#End Region

#Region " WIN32 STUFF"

    ''' <summary>
    ''' These are the decimal values of the standard edit-control messages, 0xBB, 0xC1 and 0xC9.
    ''' EM_LINEFROMCHAR turns a character index into a zero-based line number, EM_LINEINDEX turns a
    ''' line number into its first character index, and EM_LINELENGTH gives the length of the line
    ''' that contains a character index.
    ''' </summary>
    Private Const EM_LINEINDEX As Int32 = 187
    Private Const EM_LINELENGTH As Int32 = 193
    Private Const EM_LINEFROMCHAR As Int32 = 201

    ''' <summary>
    ''' wParam and lParam are declared as Int32 because the edit messages above pass only integers,
    ''' so the ANSI alias never has to convert a string.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    ''' <summary>
    ''' The values are separate bits and can be ORed together, so 1 Or 2 Or 4 = 7 skips the
    ''' confirmation, the progress dialog and the sound at the same time.
    ''' </summary>
    Enum BinFlags As UInt32
        SHERB_NOCONFIRMATION = &H1
        SHERB_NOPROGRESSUI = &H2
        SHERB_NOSOUND = &H4
    End Enum

    ''' <summary>
    ''' The result is an HRESULT returned as UInt32, where 0 means success. A Nothing path empties
    ''' the bin on every drive.
    ''' </summary>
    <DllImport("Shell32.dll", EntryPoint:="SHEmptyRecycleBin", CharSet:=CharSet.Unicode)>
    Private Shared Function SHEmptyRecycleBin(ByVal Handle As IntPtr, ByVal Path As String,
                                              ByVal RecycleFlags As BinFlags) As UInt32
    End Function

    ''' <summary>
    ''' Passing a window handle stops that window from repainting. Passing IntPtr.Zero unlocks it,
    ''' and only one window can be locked at a time.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="LockWindowUpdate", CharSet:=CharSet.Unicode)>
    Private Shared Function LockWindowUpdate(ByVal hWndLock As IntPtr) As Boolean
    End Function

    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' lpReturnedString must already hold at least nSize characters, for example Space(nSize),
    ''' because the API writes into that buffer. The return value is the number of characters
    ''' copied, not counting the terminating null.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

#End Region

    Private CTS As CustomizeToolStrip

    Private _DocPath As String

    Private myReader As System.IO.StringReader

    ''' <summary>
    ''' 5 * 1024 * 1024 = 5,242,880 bytes, and the TXT limit below is 50 * 1024 = 51,200 bytes. Both
    ''' are Friend, so other code in the assembly can check them as well.
    ''' </summary>
    Friend Const MaximumFileByteLengthRTF As Integer = 5 * 1024 * 1024 ' 5MB MaxLimit For Searches/Views => Better To Limit Searches/Replacements For Richtextfiles To the File Byte-Length'
    Friend Const MaximumFileByteLengthTXT As Integer = 50 * 1024 ' 50.0 Kilobytes MaxLimit For Searches/Views => Better To Limit Searches/Replacements For PlainText - Files To the File Byte-Length

    Dim ran As Random

    Dim loca As Short
    Dim locf As Short
    Dim speed As Short
    Dim sec As Short
    Dim min As Short
    Dim hr As Short

#Region "DocChanged"
    Private _DocChanged As Boolean
#End Region

#Region "NewLine"
    ''' <summary>
    ''' This is a lone line feed, Chr(10), not the CR+LF pair in Environment.NewLine, so text split
    ''' or joined with it will not match Windows line breaks.
    ''' </summary>
    Friend Const newLine As String = vbLf
#End Region

    Dim DragStartPosition As System.Drawing.Point

#Region "Timer"

#End Region

End Class
