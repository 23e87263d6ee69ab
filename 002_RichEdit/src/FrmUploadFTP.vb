' Uploads one local file to an FTP server from a two-tab form: the first tab collects the server
' settings and the second picks the file and starts or stops the transfer. Settings are read from
' Config.ini when the form loads and written back when it closes. The upload button packs the
' inputs into an FtpSettings object and hands it to a BackgroundWorker. BackgroundWorker1_DoWork
' sends the file in 4096-byte chunks, reporting progress that BackgroundWorker1_ProgressChanged
' shows on the UI thread. BackgroundWorker1_RunWorkerCompleted restores the controls after
' success, cancellation or failure.
Imports System.ComponentModel

Public Class FrmUploadFTP
    ''' <summary>
    ''' Its event handlers are attached in UploadFTP_Load with AddHandler rather than Handles, so
    ''' the worker does nothing until the form has loaded.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    Dim OpenFileDialog1 As New OpenFileDialog
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling the dialog leaves TB_File, and so the upload button's enabled state,
        ' unchanged.
        If OpenFileDialog1.ShowDialog().Equals(Windows.Forms.DialogResult.Cancel) Then Exit Sub
        TB_File.Text = OpenFileDialog1.FileName

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
        Dim ftp As FtpSettings = TryCast(e.Argument, FtpSettings)
        Dim ftpurl As String = String.Format("ftp://{0}:{3}/{1}{2}", ftp.Host, If(ftp.TargetFolder = "", "", ftp.TargetFolder + "/"), IO.Path.GetFileName(ftp.SourceFile), ftp.Port)
        If Not ftpurl.ToLower.StartsWith("ftp://") Then ftpurl = "ftp://" & ftpurl

        ' Create the FTP request and set basic properties
        Dim FtpWebRequest1 = CType(System.Net.FtpWebRequest.Create(ftpurl), System.Net.FtpWebRequest)
        FtpWebRequest1.UseBinary = ftp.UseBinary
        FtpWebRequest1.UsePassive = ftp.Passive
        FtpWebRequest1.Timeout = ftp.Timeout
        FtpWebRequest1.Method = System.Net.WebRequestMethods.Ftp.UploadFile
        FtpWebRequest1.Credentials = New System.Net.NetworkCredential(ftp.Username, ftp.Password)
        ' The full size is read once before sending, for the percentage and the "sent/total" text.
        Dim fileSize As Long = New IO.FileInfo(ftp.SourceFile).Length
        Dim fileSizeText As String = GetFileSize(fileSize)
        ' Determine optimal buffer size and total size
        Const bufferSize As Integer = 4096
        ' Counts failed chunk writes over the whole upload, not per chunk, and is never reset
        ' after a success.
        Dim totalProcessed As Integer = 0
        Const maxRetries As Integer = 50
        Dim totalBytes As Long = 0
        Dim buffer(bufferSize - 1) As Byte

        Try
            ' Get the FTP stream and copy the file contents to the stream
            Using ftpStream = FtpWebRequest1.GetRequestStream()
                Using fileStream = System.IO.File.Open(ftp.SourceFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

                    ' Priming read before the loop; File.Read returns 0 at end of file, which ends
                    ' the loop. An empty file therefore skips the loop, so the division by
                    ' fileSize below is never reached with zero.
                    Dim numBytesRead As Integer = fileStream.Read(buffer, 0, bufferSize)

                    Do While numBytesRead > 0
                        Try
                            ' End the progress if the user canceled
                            If worker.CancellationPending Then
                                ' Setting e.Cancel makes RunWorkerCompleted see Cancelled. Exit
                                ' Sub leaves both Using blocks, which disposes the streams and
                                ' skips GetResponse.
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' upload the file to the FTP
                                ftpStream.Write(buffer, 0, numBytesRead)
                                totalBytes += numBytesRead
                                Dim progressText As String = String.Format("{0}/{1}", GetFileSize(totalBytes), fileSizeText)
                                ' Decimal division keeps the fraction before truncating. For
                                ' example, 2048 of 10000 bytes gives 20.48, which is reported as
                                ' 20. The second argument arrives as e.UserState in
                                ' BackgroundWorker1_ProgressChanged.
                                worker.ReportProgress(Convert.ToInt32(Math.Truncate((CDec(totalBytes) / CDec(fileSize)) * 100)), progressText)
                            End If

                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Err en ...")

                            ' Interlocked.Increment returns the new count, which is also the
                            ' larger of the two values, so the 50th failure throws. That exception
                            ' leaves DoWork and reaches RunWorkerCompleted as e.Error.
                            If Math.Max(System.Threading.Interlocked.Increment(totalProcessed), totalProcessed - 1) >= maxRetries Then
                                Throw New Exception(String.Format("Retry max registered, quitting : {0}", ex.ToString))
                            Else
                                ' Moving the file back by the chunk length makes the next Read
                                ' return the same bytes, so the failed chunk is written again.
                                fileStream.Position -= numBytesRead
                            End If
                        End Try

                        numBytesRead = fileStream.Read(buffer, 0, bufferSize)
                    Loop

                End Using
            End Using

            ' Finally, get the resource.  If there are an errors, the runWorkerCompleted event will be triggered with the exception
            Using ftpResp As System.Net.FtpWebResponse = CType(FtpWebRequest1.GetResponse(), System.Net.FtpWebResponse)
                ' The request stream is already closed when this runs; GetResponse completes the
                ' upload and any server error surfaces here as an exception.
                Diagnostics.Debug.WriteLine(String.Format("FTP Done: {0}", ftpResp.StatusDescription))
            End Using

        Catch ex As Exception
            ' Handed on, so RunWorkerCompleted sees the failure as e.Error and shows it.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Scales by powers of 1024 with strict comparisons, so exactly 1048576 bytes shows as "1024.00
    ''' Kb". For example, 1536 gives "1.50 Kb" and 3145728 gives "3.00 Mb". A size that formats as
    ''' "0.00 Kb", such as 0 to 5 bytes, is shown as "1 Kb" instead. Shared and side-effect free, so
    ''' the worker thread can call it.
    ''' </summary>
    Public Shared Function GetFileSize(ByVal numBytes As Long) As String
        GetFileSize = ""
        If (numBytes > 1073741824) Then
            GetFileSize = String.Format("{0:0.00} Gb", (numBytes / 1073741824))
        ElseIf (numBytes > 1048576) Then
            GetFileSize = String.Format("{0:0.00} Mb", (numBytes / 1048576))
        Else
            GetFileSize = String.Format("{0:0.00} Kb", (numBytes / 1024))
        End If
        If GetFileSize = "0.00 Kb" Then GetFileSize = "1 Kb"
    End Function 'GetFileSize

    ''' <summary>
    ''' Raised on the UI thread, so controls can be updated here. The status prefix follows
    ''' whichever language item is checked on FrmMain; if none is checked, the status text is left
    ''' as it was.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            StatusBar1.Text = "Uploading... " + e.UserState.ToString

        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then
            StatusBar1.Text = "Gnderiliyor... " + e.UserState.ToString


        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then
            StatusBar1.Text = " ... " + e.UserState.ToString
        End If
        ' Clamped so a percentage above the bar's Maximum cannot throw when assigned to Value.
        ProgressBar1.Value = Math.Min(ProgressBar1.Maximum, e.ProgressPercentage)
        Me.Text = "Progressing ... " & e.ProgressPercentage & "%"


    End Sub

    ''' <summary>
    ''' Error is checked before Cancelled, so a failure is reported even if a cancel was requested.
    ''' Every branch re-enables the settings tab, and the button text is reset afterwards.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If Not e.Error Is Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Exclamation, "Error")

            StatusBar1.Text = "Error  "
            TabControl1.TabPages(0).Enabled = True
        ElseIf e.Cancelled Then
            StatusBar1.Text = "Upload Aborted, Cancelled "
            Me.Text = "Upload Aborted "
            ProgressBar1.Value = 0
            TabControl1.TabPages(0).Enabled = True
        Else
            StatusBar1.Text = "Upload success"
            Me.Text = "Upload Completed"
            ProgressBar1.Value = 0
            TabControl1.TabPages(0).Enabled = True
        End If
        BTN_Upload.Text = "Start Upload"


    End Sub

    Private Sub TB_File_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_File.TextChanged
        ' VB treats Nothing as equal to an empty string here, so clearing the box disables the
        ' upload button.
        If TB_File.Text = Nothing Then
            BTN_Upload.Enabled = False
        Else
            BTN_Upload.Enabled = True
        End If
    End Sub

    Private Sub TB_Port_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_Port.KeyPress
        ' Only Backspace and characters Char.IsNumber accepts get through, which also admits
        ' non-ASCII digits; Int32.Parse in Button3_Click deals with whatever ends up in the box.
        If Not e.KeyChar = ControlChars.Back Then
            If Not Char.IsNumber(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the connection settings next to the application, without the password; the Boolean
    ''' Checked values are written as their string form.
    ''' </summary>
    Private Sub UploadFTP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "host", TB_Host.Text)
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "user", TB_User.Text)
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "port", TB_Port.Text)
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "timeout", TB_Timeout.Text)
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "dir", TB_Dir.Text)
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "passive", CB_Passive.Checked)
        FrmMain.INIWrite(FrmMain.App_Path & "\Config.ini", "Ftp", "binary", CB_Binary.Checked)

        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub UploadFTP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Location = FrmMain.centerForm(Me, Me.Location)
            ' Reads from StartupPath; the defaults apply when a key is missing, for example a
            ' timeout of 10000 and a "/" directory.
            Me.TB_Host.Text = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "host", "")
            Me.TB_User.Text = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "user", "")
            Me.TB_Port.Text = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "port", "")
            Me.TB_Timeout.Text = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "timeout", "10000")
            Me.TB_Dir.Text = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "dir", "/")
            ' The string "True" or "False" from the INI file is converted implicitly to Boolean;
            ' an unparsable value throws, and the empty Catch keeps whatever was already loaded.
            Me.CB_Passive.Checked = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "passive", "True")
            Me.CB_Binary.Checked = FrmMain.INIRead(System.Windows.Forms.Application.StartupPath & "\Config.ini", "Ftp", "binary", "True")

        Catch ex As Exception

        End Try

        ' The upload tab stays locked until ValidateInputs or the Next button enables it.
        TabControl1.TabPages(1).Enabled = False

        ' The five required boxes re-run validation on every edit; TB_Dir is not among them, so it
        ' may be empty.
        AddHandler Me.TB_Host.TextChanged, AddressOf ValidateInputs
        AddHandler Me.TB_User.TextChanged, AddressOf ValidateInputs
        AddHandler Me.TB_Pass.TextChanged, AddressOf ValidateInputs
        AddHandler Me.TB_Port.TextChanged, AddressOf ValidateInputs
        AddHandler Me.TB_Timeout.TextChanged, AddressOf ValidateInputs


        '******** BackgroundWorker events and settings
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler BackgroundWorker1.ProgressChanged, AddressOf BackgroundWorker1_ProgressChanged
        AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf BackgroundWorker1_RunWorkerCompleted
        ' ReportProgress and CancelAsync raise InvalidOperationException unless these flags are
        ' set.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' Labels are set from the same FrmMain language items as the progress text; if none is
        ' checked, the designer text remains.
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked Then
            Me.Text = "Upload"
            TabPage1.Text = "FTP Settings"
            TabPage2.Text = "Upload"
            LBL_Host.Text = "Host address :"
            LBL_Username.Text = "Username"
            LBL_Password.Text = "Password"
            LBL_Port.Text = "Port :"
            LBL_Timeout.Text = "Timeout (ms)"
            BTN_Next.Text = "Next"
            LBL_RmtDir.Text = "Remote directory (ra ta) :"

            LBL_File.Text = "File to upload"
            CB_Passive.Text = "Passive mode"
            CB_Binary.Text = "Binary transfer mode"
            BTN_Upload.Text = "Start Uploading"
            StatusBar1.Text = (Application.ProductName + "  v" + Application.ProductVersion)

        ElseIf FrmMain.TurkishToolStripMenuItem.Checked Then

            Me.Text = "Gnder"
            TabPage1.Text = "FTP Ayarlar"
            TabPage2.Text = "Gnder"
            LBL_Host.Text = "FTP Sunucusu :"
            LBL_Username.Text = "Kullanc Ad"
            LBL_Password.Text = "ifre"
            LBL_Port.Text = "Port :"
            LBL_Timeout.Text = "Zaman amatt (ms)"
            BTN_Next.Text = "leri"
            LBL_RmtDir.Text = "Uzak klasr( di - ra ) :"

            LBL_File.Text = "Gnderilecek dosya"
            CB_Passive.Text = "Pasif Mod"
            CB_Binary.Text = "kili ? "
            BTN_Upload.Text = "yklemeye Balla"
            StatusBar1.Text = (Application.ProductName + "  v" + Application.ProductVersion)

        ElseIf FrmMain.ArabicToolStripMenuItem.Checked Then


            Me.Text = " "
            TabPage1.Text = "   "
            TabPage2.Text = " "
            LBL_Host.Text = "  :"
            LBL_Username.Text = " "
            LBL_Password.Text = ""
            LBL_Port.Text = " :"
            LBL_Timeout.Text = ")(  "
            BTN_Next.Text = ""
            LBL_RmtDir.Text = ") ra (   "

            LBL_File.Text = " "
            CB_Passive.Text = " "
            CB_Binary.Text = "ai     "
            BTN_Upload.Text = "  "
            StatusBar1.Text = "oGdn 4.0   -"
        End If
    End Sub
    ''' <summary>
    ''' Both the Next button and the upload tab are enabled only when host, user, password, port and
    ''' timeout are all non-empty.
    ''' </summary>
    Private Sub ValidateInputs(ByVal Sender As Object, ByVal e As System.EventArgs)
        BTN_Next.Enabled = (TB_Host.Text <> String.Empty AndAlso _
            TB_User.Text <> String.Empty AndAlso _
            TB_Pass.Text <> String.Empty AndAlso _
            TB_Port.Text <> String.Empty AndAlso _
            TB_Timeout.Text <> String.Empty)

        TabControl1.TabPages(1).Enabled = (TB_Host.Text <> String.Empty AndAlso _
            TB_User.Text <> String.Empty AndAlso _
            TB_Pass.Text <> String.Empty AndAlso _
            TB_Port.Text <> String.Empty AndAlso _
            TB_Timeout.Text <> String.Empty)
    End Sub


    ''' <summary>
    ''' Acts as a toggle. While busy, CancelAsync only requests a stop: DoWork notices it before the
    ''' next chunk, and RunWorkerCompleted sets the final status. The IsBusy check also keeps
    ''' RunWorkerAsync from being called twice, which would throw.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Upload.Click
        Try

            If BackgroundWorker1.IsBusy Then
                '  Cancel if it has already started
                BackgroundWorker1.CancelAsync()
                BTN_Upload.Text = "Start Uploading"
                TabControl1.TabPages(0).Enabled = True
            Else
                Dim FtpSettings As New FtpSettings()
                FtpSettings.Host = TB_Host.Text
                FtpSettings.Username = TB_User.Text
                FtpSettings.Password = TB_Pass.Text
                FtpSettings.TargetFolder = TB_Dir.Text
                FtpSettings.SourceFile = TB_File.Text
                FtpSettings.Passive = CB_Passive.Checked
                FtpSettings.UseBinary = CB_Binary.Checked
                Try
                    '*******************************
                    ' if one of these values is invalid or cannot be parsed, it takes on
                    ' its default value
                    FtpSettings.Port = Int32.Parse(TB_Port.Text)
                    ' Both parses share one Try, so an invalid port also skips reading the
                    ' timeout.
                    FtpSettings.Timeout = Int32.Parse(TB_Timeout.Text)

                Catch ex As System.Exception
                End Try
                ' Show progress and start uploading in background
                ProgressBar1.Visible = True
                BackgroundWorker1.RunWorkerAsync(FtpSettings)

                ' Change the text of the start button and disable input tabs

                BTN_Upload.Text = "Stop."
                ' The settings tab is locked during the upload and re-enabled in
                ' RunWorkerCompleted or on cancel.
                TabControl1.TabPages(0).Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "FTP Uplodaing")
        End Try

    End Sub

    ''' <summary>
    ''' Enables the upload tab and switches to it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Next.Click
        TabControl1.TabPages(1).Enabled = True
        TabControl1.SelectedTab = TabPage2

    End Sub

    ''' <summary>
    ''' Same digit-and-Backspace filter as TB_Port_KeyPress.
    ''' </summary>
    Private Sub TB_Timeout_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_Timeout.KeyPress
        If Not e.KeyChar = ControlChars.Back Then
            If Not Char.IsNumber(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
