Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with its own message loop, as the program runs, and starts
''' Mini SC Edit's main form from the settings files that ship with it.
''' </summary>
Friend Module Ui
    Private uiControl As Control

    Sub Run(ByVal action As Action)
        If uiControl Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    uiControl = New Control()
                                    uiControl.CreateControl()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
            ' The runner ends with the tests: the loop ends too, so the process can exit.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() uiControl.Invoke(Sub() Application.ExitThread())
        End If
        Dim failure As Exception = Nothing
        uiControl.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the message loop run n times 10 ms, so the program's timers and delayed events fire.</summary>
    Sub Pump(Optional ByVal n As Integer = 30)
        For i As Integer = 1 To n
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Types the text into the control's inner text box, key by key, as a keyboard does.</summary>
    Sub Type(ByVal editor As Control, ByVal text As String)
        Dim box As Control = editor.Controls.OfType(Of TextBoxBase)().First()
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim send = xplat.GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).First(Function(m) m.Name = "SendMessage" AndAlso m.GetParameters().Length = 4)
        Dim msg = send.GetParameters()(1).ParameterType
        For Each c As Char In text
            Dim key As IntPtr = New IntPtr(AscW(Char.ToUpper(c)))
            send.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H100), key, IntPtr.Zero})
            send.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H102), New IntPtr(AscW(c)), IntPtr.Zero})
            send.Invoke(Nothing, {box.Handle, [Enum].ToObject(msg, &H101), key, IntPtr.Zero})
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Presses a command key (with its modifiers) in the control's inner text box, as the keyboard does: the box, the editor and the form's menu shortcuts see it in turn.</summary>
    Sub Key(ByVal editor As Control, ByVal keyData As Keys)
        Dim box As Control = editor.Controls.OfType(Of TextBoxBase)().First()
        GetType(Control).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New Message(), keyData})
        Application.DoEvents()
    End Sub

    ''' <summary>Shows the main form from the shipped settings (and those given), hands it to the test and closes it after.</summary>
    Sub WithForm(ByVal settings As String, ByVal action As Action(Of Mini_SC_Edit.FrmMainForm))
        Run(Sub()
                Dim form = Start(settings)
                Try
                    action(form)
                Finally
                    Close(form)
                End Try
            End Sub)
    End Sub

    ''' <summary>Closes the main form without the save prompt.</summary>
    Sub Close(ByVal form As Mini_SC_Edit.FrmMainForm)
        form.FastColoredTextBox1.IsChanged = False
        form.Close()
    End Sub

    ''' <summary>Restores the shipped settings (or those given) and shows the main form.</summary>
    Function Start(Optional ByVal settings As String = Nothing) As Mini_SC_Edit.FrmMainForm
        For Each name As String In {"SCE_Settings.ini", "SCE_Recent Files.xml"}
            Dim file As String = Path.Combine(Application.StartupPath, name)
            If Not IO.File.Exists(file & ".orig") Then IO.File.WriteAllBytes(file & ".orig", IO.File.ReadAllBytes(file))
            ' Read and written rather than File.Copy, whose sendfile loop under Mono was once seen to spin for ever.
            IO.File.WriteAllBytes(file, IO.File.ReadAllBytes(file & ".orig"))
        Next
        If settings IsNot Nothing Then IO.File.AppendAllText(Path.Combine(Application.StartupPath, "SCE_Settings.ini"), settings)
        Dim form = Mini_SC_Edit.My.MyProject.Forms.FrmMainForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function
End Module
