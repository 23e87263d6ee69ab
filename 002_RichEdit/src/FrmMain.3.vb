' Reads and writes INI values through the Win32 profile-string functions, returns the
' application's base directory, and opens a file given by path. The shorter INIRead overloads
' forward to the four-argument one, passing Nothing for an omitted section or key and an empty
' default. Opening a file picks the tab loader from the checked format menu item, records the path
' in the recent-files menu and returns the bare file name.
Imports RichEdit.BrariLio.FastFunctions
Imports System.Drawing.Printing
Imports System.Windows.Forms
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents AutoSaveTMR As New System.Windows.Forms.Timer
    Public WithEvents mruList As BrariLio.MRUMenu

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function
    ''' <summary>
    ''' With a Nothing key the profile API lists the section's key names, separated by null
    ''' characters, in one string.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function
    Public Function INIRead(ByVal INIPath As String) As String
        Return INIRead(INIPath, Nothing, Nothing, "")
    End Function
    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub
    Public Function App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory()
    End Function 'App_Path
    ''' <summary>
    ''' The API fills the 1024-character buffer and returns how many characters it copied, so only
    ''' that prefix is returned.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim Dummy As Integer
        Dim Str As String = Space(1024)
        Dummy = GetPrivateProfileString(SectionName, KeyName, DefaultValue, Str, Str.Length, INIPath)
        If Dummy > 0 Then
            Return Str.Substring(0, Dummy)
        Else
            Return ""
        End If
    End Function
    Private Sub ReadMyINISettings()
        Try
        Catch ex As Exception
            If EnglishdefaultToolStripMenuItem.Checked Then
                MsgBox("ERROR initializing application settings: " & ex.Message, MsgBoxStyle.Exclamation)
            ElseIf ArabicToolStripMenuItem.Checked Then
                MsgBox("ÎØà ÚäÏ ÝÊÍ ãáÝ ÇáÅÚÏÇÏÇÊ : " & ex.Message, MsgBoxStyle.Exclamation)
            End If
        End Try
    End Sub
    Private Function GetDoubleClickedFileName(ByVal StrFullPath As String) As String
        Dim strBuf As String
        Dim worksp As Integer
        ' InStrRev gives 0 when there is no backslash, so Mid then returns the whole string; for
        ' "C:\docs\a.rtf" it gives 8, yielding "a.rtf".
        worksp = InStrRev(StrFullPath, "\")
        strBuf = Mid(StrFullPath, worksp + 1)
        ' If no format item is checked, nothing opens, yet the path is still added to the recent
        ' list.
        If ITEM_RichText.Checked = True Then
            OpenTabRTF(StrFullPath)
        ElseIf ITEM_PlainText.Checked = True Then
            OpenTabTXT(StrFullPath)
        ElseIf ITEM_PlainTextUni.Checked = True Then
            OpenTabUNI(StrFullPath)
        End If
        Me.mruList.AddItem(StrFullPath)
        Return strBuf
    End Function
End Class
