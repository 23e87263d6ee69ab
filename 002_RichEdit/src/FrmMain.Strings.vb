Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ' Hidden-string accessor of FrmMain.6.vb (DESIGN.md, Hidden strings): the number as text.
    Friend Shared Function ph(ByVal N As Integer) As String
        Return N.ToString()
    End Function

    ' Language flags (FrmMain.8.vb) and autosave: FrmAppSetts.2.vb writes the minutes to
    ' User-sett.ini [Settings] Autosave; the flags are written by FrmAppSetts.5.vb.
    Friend Const AutoSaveFile As String = "\User-sett.ini"
    Friend Const AutoSaveFileSection As String = "Settings"
    Friend Const AutoSaveFileMinutes As String = "Autosave"
    Friend Const AutoSaveFileOpen As String = "AutosaveLoseFocus"
    Friend Const AutoSaveFileSave As String = "AutosaveCurrentFile"
    Friend Const AutoSaveFileSaveAll As String = "AutosaveAllOpenFiles"
    Friend Const AppUsersData As String = SEP.Genel.CONFIGFILE

    ' Text format, read back by UserSettings from program.ini [MainMenu].
    Friend Const MainForm As String = "\program.ini"
    Friend Const LoadFileFormatW As String = "MainMenu"
    Friend Const LoadFileFormatP As String = "MainMenu"
    Friend Const LoadFileFormatU As String = "MainMenu"
    Friend Const IsCheckedRT As String = "RichEditChecked"
    Friend Const IsCheckedPT As String = "PlainTextChecked"
    Friend Const IsCheckedPTU As String = "PlainTextUniChecked"

    ' Printing: FrmAppSetts.5.vb writes [ShowHeader]/[ShowFooter] Ayarlar; FrmAppSetts.4.vb
    ' writes the header texts as Header1/Header2.
    Friend Const PrintProperties As String = SEP.Genel.CONFIGFILE
    Friend Const PrintUseHeader As String = "ShowHeader"
    Friend Const PrintEnableHeader As String = "Ayarlar"
    Friend Const PrintTextHeader As String = "Header1"
    Friend Const PrintDateTimeHeader As String = "Header2"
    Friend Const PrintUseFooter As String = "ShowFooter"
    Friend Const PrintEnableFooter As String = "Ayarlar"

    ' Join and split lines (FrmMain.14.vb, FrmMain.13.vb).
    Friend Const DEFAULT_LANG_FILE As String = "\Language.ini"
    Friend Const MNU_TEXT As String = "Menu"
    Friend Const ITEM_JoinSeparator As String = "JoinSeparator"
    Friend Const ITEM_CustomSeparator As String = "CustomSeparator"
    Friend Const CUSTOM_SEPARATOR As String = " "
    Friend Const UserInformations As String = "\User-sett.ini"
    Friend Const UserSeparateLines As String = "SplitLines"
    Friend Const Separte As String = "Separator"
    Friend Const SeparateEnter As String = "Space"
    Friend Const SeparteE As String = " "
    Friend Const SeparateSpace As String = vbCrLf

    Friend Const Zip7File As String = "\7z.exe"
    Friend Const NotFound7z As String = "7z.exe was not found in the program folder."
    Friend Const Arabic_NotFound7z As String = "لم يتم العثور على 7z.exe في مجلد البرنامج."
    Friend Const Warning As String = "Warning"
    Friend Const Arabic_Warning As String = "تحذير"
    Friend Const CopyAsTXT_FileName As String = "*.txt"
    Friend Const CopyAsTXT_Filter As String = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
    Friend Const CopyAsUniTXT_FileName As String = "*.txt"
    Friend Const CopyAsUniTXT_Filter As String = "Unicode Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
    Friend Const NoDocumentwastSaved_Warning As String = "No document was saved."
    Friend Const Arabic_NoDocumentwastSaved_Warning As String = "لم يتم حفظ أي مستند."
    Friend Const Nocontent_Warning As String = "There is nothing to print."
    Friend Const Arabic_Nocontent_Warning As String = "لا يوجد شيء للطباعة."
    Friend Const ShowHint As String = "Hint"
    Friend Const Arabic_ShowHint As String = "تلميح"
    Friend Const MulipleFilters As String = "Rich Text Files (*.rtf)|*.rtf|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
    Friend Const Select_File As String = "Select File"
    Friend Const Delete_File As String = "Delete File"
    Friend Const Are_You_Sure_You_Want_To_Delete_This_File As String = "Are you sure you want to delete the selected file(s)?"
    Friend Const Delete_File_Successfull As String = "The file(s) were deleted."
    Friend Const Cannot_Delete_This_File_Before_Exit_From_FEI As String = "The file could not be deleted. It may be in use."
    Friend Const NoFileNamePath As String = "*"
    Friend Const Noopenedtab_Warning As String = "There is no open tab."
    Friend Const Arabic_Noopenedtab_Warning As String = "لا يوجد تبويب مفتوح."

    ' FrmMain.15.vb. uiMessage28 and 30 are the English Read Text captions that Timer2 sets.
    Friend Const uiMessage1 As String = "Octal to ASCII failed: "
    Friend Const uiMessage2 As String = "Octal to ASCII"
    Friend Const uiMessage5 As String = "Base64 to ASCII failed: "
    Friend Const uiMessage6 As String = "Base64 to ASCII"
    Friend Const uiMessage7 As String = "ASCII to binary failed: "
    Friend Const uiMessage8 As String = "ASCII to binary"
    Friend Const uiMessage9 As String = "©"
    Friend Const uiMessage10 As String = "®"
    Friend Const uiMessage11 As String = "™"
    Friend Const uiMessage21 As String = "Insert Image"
    Friend Const extensionstr As String = "All Files (*.*)|*.*|"
    Friend Const extensionhigh As String = "Image Files (*.bmp;*.jpg;*.jpeg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
    Friend Const uiMessage24 As String = ", "
    Friend Const uiMessage25 As String = ", "
    Friend Const uiMessage26 As String = ", "
    Friend Const uiMessage27 As String = "Lorem ipsum dolor sit amet, consectetur adipiscing elit."
    Friend Const uiMessage28 As String = "&Read Text Aloud"
    Friend Const uiMessage30 As String = "&Stop Read Aloud"
    Friend Const uiSpellcheck1 As String = "The dictionary En-US.dic was not found in the program folder."
    Friend Const uiSpellcheck2 As String = "Spell Check"
    Friend Const uiSpellcheck3 As String = "لم يتم العثور على القاموس En-US.dic في مجلد البرنامج."
    Friend Const uiMSG As String = "Error"
    Friend Const uiCharcount As String = "Ch #: "
    Friend Const uiLinecount As String = "Line #: "
End Class
