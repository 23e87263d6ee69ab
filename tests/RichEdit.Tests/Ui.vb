Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with its own message loop, as the program runs, and starts
''' RichEdit the way its start-up code does, from the settings files that ship with it.
''' </summary>
Friend Module Ui
    Private pump As Control
    ' Keeps the started application, and so the one-instance lock it holds, alive.
    Private app As RichEdit.My.MyApplication
    Friend ReadOnly Files As String() = {"program.ini", "INI.ini", "mru.indx", "User-sett.ini", "Settings.ini"}

    Sub Run(ByVal action As Action)
        If pump Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    pump = New Control()
                                    pump.CreateControl()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        pump.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Starts RichEdit with the given program.ini text, hands its main window to the test and closes it after.</summary>
    Sub WithMain(ByVal settings As String, ByVal action As Action(Of RichEdit.FrmMain))
        Run(Sub()
                Try
                    action(Assert.IsType(Of RichEdit.FrmMain)(Start(settings)))
                Finally
                    Close()
                End Try
            End Sub)
    End Sub

    ''' <summary>As WithMain, with a new temporary folder for the test's files, deleted after.</summary>
    Sub WithMainIn(ByVal settings As String, ByVal action As Action(Of RichEdit.FrmMain, String))
        Dim folder = NewFolder()
        Try
            WithMain(settings, Sub(main) action(main, folder))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>Types the text into the box key by key, as a keyboard does; "{ESC}" presses Escape.</summary>
    Sub Type(ByVal box As Control, ByVal text As String)
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim send = xplat.GetMethods(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(m) m.Name = "SendMessage" AndAlso m.GetParameters().Length = 4)
        Dim msg = send.GetParameters()(1).ParameterType
        Dim keys As New List(Of Char)
        For Each c As Char In text.Replace("{ESC}", ChrW(27))
            Dim key As IntPtr = New IntPtr(AscW(Char.ToUpper(c)))
            send.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H100), key, IntPtr.Zero})
            If c <> ChrW(27) Then send.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H102), New IntPtr(AscW(c)), IntPtr.Zero})
            send.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H101), key, IntPtr.Zero})
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Lets the message loop run for a while, so the program's timers tick.</summary>
    Sub Wait(ByVal milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The text box of the main window's selected tab.</summary>
    Function Editor(ByVal form As RichEdit.FrmMain) As RichTextBox
        Return DirectCast(form.TabControl1.SelectedTab.Controls(0), RichTextBox)
    End Function

    Function Setting(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

    ''' <summary>Puts back the settings and data files that ship with the program.</summary>
    Sub Restore()
        For Each name As String In Files
            If Not File.Exists(Setting(name) & ".orig") Then File.WriteAllBytes(Setting(name) & ".orig", File.ReadAllBytes(Setting(name)))
            ' Read and written rather than File.Copy, whose sendfile loop under Mono was once seen to spin for ever.
            File.WriteAllBytes(Setting(name), File.ReadAllBytes(Setting(name) & ".orig"))
        Next
    End Sub

    ''' <summary>Restores the shipped settings, appends the given text to program.ini and starts.</summary>
    Function Start(Optional ByVal settings As String = Nothing) As Form
        Restore()
        If settings IsNot Nothing Then File.AppendAllText(Setting("program.ini"), settings)
        Return StartAgain()
    End Function

    ''' <summary>
    ''' Starts from the settings as they are: the start-up code decides between the welcome window
    ''' and the main window, which is shown (its Load runs) and returned.
    ''' </summary>
    Function StartAgain(ByVal ParamArray files As String()) As Form
        ' Started with the given files on its command line, by default none, as the README's start command does (the runner's own arguments are not files).
        GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(RichEdit.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)(files))
        app = New RichEdit.My.MyApplication()
        GetType(RichEdit.My.MyApplication).GetMethod("MyApplication_Startup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, {app, Nothing})
        Dim form As Form = app.ApplicationContext.MainForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Closes the program's windows without its save prompt and without its End, which would stop
    ''' the test run too: their timers stop and they are disposed.
    ''' </summary>
    Sub Close()
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            For Each field In form.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Where(Function(f) f.FieldType Is GetType(Windows.Forms.Timer))
                Dim timer = TryCast(field.GetValue(form), Windows.Forms.Timer)
                If timer IsNot Nothing Then timer.Stop()
            Next
            form.Dispose()
        Next
        Application.DoEvents()
    End Sub
End Module
