Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with its own message loop, as the program runs, and starts
''' Mini SC Edit's main form from the settings files that ship with it.
''' </summary>
Friend Module Ui
    Private pump As Control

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

    ''' <summary>Restores the shipped settings (or those given) and shows the main form.</summary>
    Function Start(Optional ByVal settings As String = Nothing) As Mini_SC_Edit.FrmMainForm
        For Each name As String In {"SCE_Settings.ini", "SCE_Recent Files.xml"}
            Dim file As String = Path.Combine(Application.StartupPath, name)
            If Not IO.File.Exists(file & ".orig") Then IO.File.Copy(file, file & ".orig")
            IO.File.Copy(file & ".orig", file, True)
        Next
        If settings IsNot Nothing Then IO.File.AppendAllText(Path.Combine(Application.StartupPath, "SCE_Settings.ini"), settings)
        Dim form = Mini_SC_Edit.My.MyProject.Forms.FrmMainForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function
End Module
