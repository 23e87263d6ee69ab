' Names of the settings window (FrmAppSetts) and of the start-up code (My/MyApplication.vb).
' Each INI name is the one under which the other side writes or reads the same value.
Friend Module mPrivate
    ' FrmAppSetts.4.vb writes here; UserSettings reads the same choices from program.ini.
    Friend Const IniSettingsFileName As String = "\program.ini"
    ' [Main] MultipleInstances and [File Association] AddToShell are written to this file.
    Friend Const PATH_SETTINGS As String = IniSettingsFileName

    Friend Const MSTR_THEME As String = "Explorer"
    ' Explorer integration: FrmAppSetts.4.vb writes [File Association] AddToShell.
    Friend Const MSTR_FILEMMTYPES As String = IniSettingsFileName
    Friend Const MSTR_MIMETYPE As String = "File Association"
    Friend Const MSTR_DEFAULT As String = "AddToShell"
    Friend Const MSTR_IMGDEFAULT As String = "False"
    ' Run command: FrmAppSetts.5.vb writes [RegisterRun] AddToShell (MSTR_DEFAULT).
    Friend Const MSTR_FILEMMRUNCMDS As String = SEP.Genel.CONFIGFILE
    Friend Const MSTR_RUNCMD As String = "RegisterRun"
    Friend Const MSTR_IMGDEFAULTCMD As String = "False"
    ' Recent-file count and autosave minutes: FrmAppSetts.2.vb writes [Settings] Spellcheck/Autosave.
    Friend Const MSTR_FILEINICONTROL As String = "\User-sett.ini"
    Friend Const MSTR_TIT As String = "Settings"
    Friend Const MSTR_NMP3TIT As String = "Spellcheck"
    Friend Const MSTR_SIL As String = "Settings"
    Friend Const MSTR_SILVAL As String = "Autosave"
    Friend Const MSTR_SILVALDEFVAL As String = "5"
    ' Headers and delimiter: FrmAppSetts.4.vb writes [Headers] Header1/Header2 and
    ' [Header&Footer] HeadersDelimiter.
    Friend Const MSTR_FILEOTHERDATA As String = IniSettingsFileName
    Friend Const MSTR_HEADER1VAL As String = "Headers"
    Friend Const MSTR_PAGEHEADER1 As String = "Header1"
    Friend Const MSTR_HEADER2VAL As String = "Headers"
    Friend Const MSTR_PAGEHEADER2 As String = "Header2"
    Friend Const MTR_PAGEDEFAULTHEADER As String = "%p| |%d"
    Friend Const MSTR_DELIM As String = "Header&Footer"
    Friend Const MSTR_DELIMVAL As String = "HeadersDelimiter"
    Friend Const MSTR_DEFDELIM As String = "|"

    ' The text a MSTR_ name stands for: each name is its own text.
    Friend Function MStrs(ByVal Name As String) As String
        Return Name
    End Function
End Module
