' Loads the editor's window layout and menu check marks from SCE_Settings.ini in the application
' folder, and opens files given by full path. Every INIRead overload ends in the four-argument
' version, which has GetPrivateProfileString fill a fixed-size buffer, while INIWrite passes its
' values straight to WritePrivateProfileString. ReadINISetts turns the stored strings into the
' window state, size, position and menu check marks, so stored values must be text VB can convert,
' such as "True" or "400". GetDoubleClickedFileName opens a path, adds it to mruList when the open
' succeeds, and returns the bare file name.
Imports System.IO

Partial Public Class FrmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recent-files menu; GetDoubleClickedFileName adds each path that OpenMyFile reports as
    ''' opened.
    ''' </summary>
    Public WithEvents mruList As BrariLio.MRUMenu

#Region "INI Reader/Writer"

    ''' <summary>
    ''' The shorter overloads pass Nothing for whichever section or key they omit, plus an empty
    ''' default, and defer to the four-argument INIRead.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function

    Public Function INIRead(ByVal INIPath As String) As String
        Return INIRead(INIPath, Nothing, Nothing, "")
    End Function

    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub


#End Region

    Public Function App_Path() As String
        'Function to get the path of the current application folder.
        '------------------------------------------------
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim Len2 As Integer
        Dim INISearch As String
        Dim INIContents As String

        ' The 1024 spaces are the buffer the call writes into, and its length is passed as the
        ' limit, so a value comes back at most 1024 characters long.
        INISearch = Space(1024)

        Len2 = GetPrivateProfileString(SectionName, KeyName, DefaultValue, INISearch, INISearch.Length, INIPath)
        ' Len2 is the count of characters written, so only that prefix of the buffer is returned;
        ' when it is 0 the method returns "" rather than DefaultValue.
        If Len2 > 0 Then
            INIContents = INISearch.Substring(0, Len2)

            Return INIContents
        Else
            Return ""
        End If
    End Function

    Private Sub ReadMyINISettings()
        'This is my attempt to maximize error control.
        '------------------------------------------------
        Try

        Catch ex As Exception
            MsgBox("A settings line is corrupted! Check the message below for more details:" + vbNewLine + vbNewLine + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'This is another version of loading the settings.
    Public Sub ReadINISetts()
        ' Each stored string is compared with True, so VB converts it to Boolean, and text such as
        ' "yes" raises a conversion error. A maximized setting takes priority; otherwise a first
        ' run gets 400 by 290 centred on screen, and any later run restores the saved size and
        ' position.
        If INIRead(Application.StartupPath & "/SCE_Settings.ini", "AppSLP", "IsMax", "False") = True Then
            WindowState = FormWindowState.Maximized
        Else : If INIRead(Application.StartupPath & "/SCE_Settings.ini", "AppSLP", "FirstRun", "True") = True Then
                ' Storing False here sends every later start into the branch that restores the
                ' saved Width, Height and location.
                INIWrite(App_Path() & "/SCE_Settings.ini", "AppSLP", "FirstRun", False)
                Me.Width = 400
                Me.Height = 290
                Me.CenterToScreen()
            Else : Me.Width = INIRead(Application.StartupPath & "/SCE_Settings.ini", "AppSLP", "Width", "400")
                Me.Height = INIRead(Application.StartupPath & "/SCE_Settings.ini", "AppSLP", "Height", "290")
                Me.Location = New Point(INIRead(Application.StartupPath & "/SCE_Settings.ini", "AppSLP", "LocX", "300"), INIRead(Application.StartupPath & "/SCE_Settings.ini", "AppSLP", "LocY", "100"))
            End If
        End If

        ' Each check mark follows its own HeadBooleans key, using the default shown when that key
        ' is absent.
        MenuItem14.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "TopMost", "False")
        MenuItem17.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "LineNum", "True")

        MenuItem43.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "VirSpace", "False")
        MenuItem171.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "WideCaret", "False")

        MenuItem48.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "FoldLines", "True")
        MenuItem50.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "HighlightCurrent", "True")
        WordWrapMenuItem.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "WordWrap", "True")

        MenuItem146.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "AutoCompleteBrackets", "True")

        MenuItem73.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "VisibleToolbar", "True")
        MenuItem157.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "HeadBooleans", "VisibleStatusbar", "True")
        ' Light and Dark are separate keys, and each mark is set only from its own key.
        MenuItem150.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "Theme Style", "Light", "True")
        MenuItem152.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "Theme Style", "Dark", "False")

        MenuItem74.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "GeneralSettings", "WindowsIntegration", "False")
        MenuItem135.Checked = INIRead(Application.StartupPath & "/SCE_Settings.ini", "GeneralSettings", "AutoOpenLastFile", "False")

    End Sub

    'Opens the given file and returns its name without the folder.
    Private Function GetDoubleClickedFileName(ByVal StrFullPath As String) As String
        Dim LocationOf_ As Integer = 0
        Dim Coordinates As String = ""

        ' For "C:\docs\a.txt" InStrRev gives 8, so Mid starts at 9 and returns "a.txt"; a path
        ' without a backslash gives 0, so Mid returns the whole string.
        LocationOf_ = InStrRev(StrFullPath, "\") 'Returns 0 if \ is not found from right

        Coordinates = Mid(StrFullPath, LocationOf_ + 1)

        ' The path is added to the recent-files menu only when OpenMyFile could read it, so a
        ' file that can't be opened leaves the list unchanged.
        If OpenMyFile(StrFullPath) Then Me.mruList.AddItem(StrFullPath)
        ' CurrentSyntax runs whether or not the file opened.
        CurrentSyntax()

        Return Coordinates
    End Function
End Class
