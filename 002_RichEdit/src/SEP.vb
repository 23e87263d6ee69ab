Namespace SEP
    Friend Module Genel
        ' The settings window's options (FrmAppSetts.5.vb) go to the file whose [AppSettings]
        ' UserSettings reads back into the same check boxes.
        Friend Const CONFIGFILE As String = "\program.ini"
    End Module
End Namespace
