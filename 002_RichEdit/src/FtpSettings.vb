''' <summary>
''' What FrmUploadFTP hands to its BackgroundWorker, so the worker never reads the form's controls.
''' Port and Timeout keep these defaults when their text does not parse.
''' </summary>
Public Class FtpSettings
    Public Host As String = ""
    Public Username As String = ""
    Public Password As String = ""
    Public TargetFolder As String = ""
    Public SourceFile As String = ""
    Public Passive As Boolean = True
    Public UseBinary As Boolean = True
    Public Port As Integer = 21
    ' Milliseconds.
    Public Timeout As Integer = 10000
End Class
