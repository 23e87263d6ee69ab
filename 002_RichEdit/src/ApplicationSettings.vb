' Holds the editor's options as Boolean fields behind properties whose Category and Description
' attributes group and label them in a property grid. Most setters keep a field and a control on
' frmMain in step, touching ColorDialog1, FontDialog1, Spelling1 or TabControl1. StartWithWindows
' instead writes or removes a value under the current user's Run registry key. ReadSettings loads
' stored values mostly through those setters, so frmMain's controls must be reachable when it
' runs, and WriteSettings saves the fields back as text. EscKeyWillExit and DoubleClickToClose
' change no control and only take effect where other code reads them.
Imports Microsoft.Win32

''' <summary>
''' Backs the settings property grid. Each setter stores the value and, for most settings, pushes it
''' straight to a control on the default frmMain instance, so a change shows at once without a
''' restart. WriteSettings and ReadSettings keep the same values in Settings.ini and INI.ini.
''' </summary>
Public Class ApplicationSettings

    ''' <summary>
    ''' Reassigned to the Run key on every StartWithWindows set and closed at the end of that
    ''' setter, so between sets it refers to a key that is already closed.
    ''' </summary>
    Public regShell As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Root under which the Run key is opened; the constructor fixes it to HKEY_CURRENT_USER and
    ''' nothing here changes it afterwards.
    ''' </summary>
    Public regKey As Microsoft.Win32.RegistryKey
    '---RichEdit App Settings---'
    Private ChkESC2Exit As Boolean
    ''' <summary>
    ''' Backing field for StartWithWindows. ReadSettings fills it directly, so after loading it
    ''' reports the stored choice even though that call did not touch the registry.
    ''' </summary>
    Private ChkStartWithWinodws As Boolean
    '---Color Dialog Settings---'
    Private ColorDialogAllowFullOpen As Boolean
    Private ColorDialogFullOpen As Boolean
    Private ChkAnyColor As Boolean
    Private ChkSolidColor As Boolean
    '---Font Dialog Settings----'
    Private ChkScriptsOnly As Boolean
    Private ChkAllowSimulation As Boolean
    Private ChkShowEffects As Boolean
    Private ChkShowColor As Boolean
    '----END-----'


    '--Spelling Settings--'
    Private ChkAntiAlias As Boolean
    Private ChkShowNetwork As Boolean
    Private ChkAlertComplete As Boolean
    Private ChkIgnoreCaps As Boolean
    Private ChkIgnoreHTML As Boolean
    Private ChkIgnoreWordsWithDigits As Boolean
    '---END---'

    '---Tabs Settings---'
    Private ChkMultiLine As Boolean
    Private ChkHotTrack As Boolean
    Private ChkMenuRender As Boolean
    ''' <summary>
    ''' Stored only: unlike most neighbouring tab fields, no control property mirrors it.
    ''' </summary>
    Private ChkDoubleClickClose As Boolean
    Private ChkTabAlignTop As Boolean
    Private ChkAllowDrag As Boolean
    ''' <summary>
    ''' In IncreasedSize, True selects the 10.25-point tab font and False the 8.25-point one.
    ''' </summary>
    Private ChkTabSize As Boolean
    Private ChkRightToLeft As Boolean
    Private ChkShowCloseButton As Boolean
    Private ChkHideTabHeaders As Boolean
    Private ChkShowToolTips As Boolean
    '---END---'

    Public Sub New()
        ' Using the per-user hive means the autostart entry applies only to the current Windows
        ' account.
        regKey = Registry.CurrentUser
    End Sub

    '---------------------------------------
    '-----------RICHEDIT SETTINGS-----------
    '---------------------------------------
    <System.ComponentModel.Category("Application"), _
    System.ComponentModel.Description("Exits RichEdit when ESC key is pressed")> _
    Public Property EscKeyWillExit() As Boolean
        Get
            Return ChkESC2Exit
        End Get
        Set(ByVal value As Boolean)
            ' Only the field changes; no control is updated, so the effect depends entirely on
            ' code that reads EscKeyWillExit.
            Me.ChkESC2Exit = value
        End Set
    End Property

    <System.ComponentModel.Category("Application"), _
    System.ComponentModel.Description("Starts RichEdit when Winodws is started")> _
    Public Property StartWithWindows() As Boolean
        Get
            Return ChkStartWithWinodws
        End Get
        Set(ByVal value As Boolean)
            Me.ChkStartWithWinodws = value
            ' Every set rewrites the registry, even when the value has not changed: True adds or
            ' overwrites the entry and False removes it.
            If Me.ChkStartWithWinodws Then
                ' The second argument opens the key writable, which SetValue and DeleteValue both
                ' require.
                regShell = regKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                ' The value name RichEdit must match the name DeleteValue removes below.
                ' Application.ExecutablePath is the full path of the running executable, so if the
                ' program is moved, the stored path is stale until this property is set again.
                regShell.SetValue("RichEdit", Application.ExecutablePath)
            Else
                regShell = regKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                ' Passing False for throwOnMissingValue means that turning the option off when no
                ' entry exists does nothing, instead of raising an exception.
                regShell.DeleteValue("RichEdit", False)
            End If
            ' Runs after either branch and releases the handle that branch opened.
            regShell.Close()
        End Set
    End Property

    '------------------------------------
    '------COLOR DIALOG SETTINGS---------
    '------------------------------------
    <System.ComponentModel.Category("Color Dialog"), _
    System.ComponentModel.Description("Enables and disables the Define Custom Colors button")> _
    Public Property AllowFullOpen() As Boolean
        Get
            Return ColorDialogAllowFullOpen
        End Get
        Set(ByVal value As Boolean)
            Me.ColorDialogAllowFullOpen = value
            ' Either branch leaves ColorDialog1.AllowFullOpen equal to the field, so the grid and
            ' the dialog agree after each set; the other dialog, spelling and tab setters follow
            ' the same pattern.
            If Me.ColorDialogAllowFullOpen Then
                frmMain.ColorDialog1.AllowFullOpen = True
            Else
                frmMain.ColorDialog1.AllowFullOpen = False
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Color Dialog"), _
    System.ComponentModel.Description("Control whether the custom color section of the dialog box is initially displayed")> _
   Public Property FullOpen() As Boolean
        Get
            Return ColorDialogFullOpen
        End Get
        Set(ByVal value As Boolean)
            Me.ColorDialogFullOpen = value
            If Me.ColorDialogFullOpen Then
                ' Takes effect the next time ColorDialog1 is shown; a dialog that is already open
                ' is not changed.
                frmMain.ColorDialog1.FullOpen = True
            Else
                frmMain.ColorDialog1.FullOpen = False
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Color Dialog"), _
   System.ComponentModel.Description("Indicates whether the dialog box displays all available colors in the set of basic colors")> _
  Public Property AnyColor() As Boolean
        Get
            Return Me.ChkAnyColor
        End Get
        Set(ByVal value As Boolean)
            Me.ChkAnyColor = value
            If Me.ChkAnyColor Then
                frmMain.ColorDialog1.AnyColor = True
            Else
                frmMain.ColorDialog1.AnyColor = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Color Dialog"), _
    System.ComponentModel.Description("Indicates whether the dialog box will restrict users to only selecting solid colors")> _
   Public Property SolidColorOnly() As Boolean
        Get
            Return Me.ChkSolidColor
        End Get
        Set(ByVal value As Boolean)
            Me.ChkSolidColor = value
            ' Stores and applies the value independently of AnyColor; this class does not check
            ' how the two combine.
            If Me.ChkSolidColor Then
                frmMain.ColorDialog1.SolidColorOnly = True
            Else
                frmMain.ColorDialog1.SolidColorOnly = False
            End If
        End Set
    End Property

    '------------------------------------
    '------FONT DIALOG SETTINGS----------
    '------------------------------------
    <System.ComponentModel.Category("Font Dialog"), _
    System.ComponentModel.Description("Controls whether to exclude OEM and Symbol characters sets")> _
   Public Property ScriptsOnly() As Boolean
        Get
            Return ChkScriptsOnly
        End Get
        Set(ByVal value As Boolean)
            Me.ChkScriptsOnly = value
            If Me.ChkScriptsOnly Then
                frmMain.FontDialog1.ScriptsOnly = True
            Else
                frmMain.FontDialog1.ScriptsOnly = False
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Font Dialog"), _
    System.ComponentModel.Description("controls whether GDI simulations are allowed")> _
   Public Property AllowSimulation() As Boolean
        Get
            Return ChkAllowSimulation
        End Get
        Set(ByVal value As Boolean)
            Me.ChkAllowSimulation = value
            If Me.ChkAllowSimulation Then
                ' The grid name AllowSimulation maps to FontDialog.AllowSimulations, which ends in
                ' an s.
                frmMain.FontDialog1.AllowSimulations = True
            Else
                frmMain.FontDialog1.AllowSimulations = False
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Font Dialog"), _
   System.ComponentModel.Description("Controls whether to show the underline, strikeout, and font color selections")> _
  Public Property ShowEffects() As Boolean
        Get
            Return ChkShowEffects
        End Get
        Set(ByVal value As Boolean)
            Me.ChkShowEffects = value
            If Me.ChkShowEffects Then
                frmMain.FontDialog1.ShowEffects = True
            Else
                frmMain.FontDialog1.ShowEffects = False
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Font Dialog"), _
System.ComponentModel.Description("Controls whether to show a color choise")> _
 Public Property ShowColor() As Boolean
        Get
            Return ChkShowColor
        End Get
        Set(ByVal value As Boolean)
            Me.ChkShowColor = value
            If Me.ChkShowColor Then
                frmMain.FontDialog1.ShowColor = True
            Else
                frmMain.FontDialog1.ShowColor = False
            End If
        End Set
    End Property

    '------------------------------------
    '-----SPELL CHECK SETTINGS-----------
    '------------------------------------
    <System.ComponentModel.Category("Spell Check"), _
    System.ComponentModel.Description("Display the 'Spell Check Complete' alert")> _
  Public Property AlertComplete() As Boolean
        Get
            Return Me.ChkAlertComplete
        End Get
        Set(ByVal value As Boolean)
            Me.ChkAlertComplete = value
            ' Compares with True explicitly, which gives the same result as the plain test used by
            ' the other setters.
            If Me.ChkAlertComplete = True Then
                frmMain.Spelling1.AlertComplete = True
            Else
                frmMain.Spelling1.AlertComplete = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Spell Check"), _
    System.ComponentModel.Description("Ignore words with all capital letters when spelling")> _
  Public Property IgnoreCaps() As Boolean
        Get
            Return Me.ChkIgnoreCaps
        End Get
        Set(ByVal value As Boolean)
            Me.ChkIgnoreCaps = value
            If Me.ChkIgnoreCaps = True Then
                ' The grid name IgnoreCaps maps to IgnoreAllCapsWords on Spelling1.
                frmMain.Spelling1.IgnoreAllCapsWords = True
            Else
                frmMain.Spelling1.IgnoreAllCapsWords = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Spell Check"), _
    System.ComponentModel.Description("Ignore HTML Tags when spell checking")> _
    Public Property IgnoreHTML() As Boolean
        Get
            Return ChkIgnoreHTML
        End Get
        Set(ByVal value As Boolean)
            Me.ChkIgnoreHTML = value
            If Me.ChkIgnoreHTML Then
                frmMain.Spelling1.IgnoreHtml = True
            Else
                frmMain.Spelling1.IgnoreHtml = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Spell Check"), _
    System.ComponentModel.Description("Ignore Words with digits when spell checking")> _
	Public Property IgnoreWordsWithDigits() As Boolean
        Get
            Return ChkIgnoreWordsWithDigits
        End Get
        Set(ByVal value As Boolean)
            Me.ChkIgnoreWordsWithDigits = value
            If Me.ChkIgnoreWordsWithDigits Then
                frmMain.Spelling1.IgnoreWordsWithDigits = True
            Else
                frmMain.Spelling1.IgnoreWordsWithDigits = False
            End If
        End Set
    End Property
    '------------------------------------
    '------TAB STYLES SETTINGS-----------
    '------------------------------------
    <System.ComponentModel.Category("Tabs Style"), _
    System.ComponentModel.Description("Indicates if more than one row of tabs is allowed")> _
    Public Property MultiLineTabs() As Boolean
        Get
            Return ChkMultiLine
        End Get
        Set(ByVal value As Boolean)
            Me.ChkMultiLine = value
            If Me.ChkMultiLine Then
                ' With Multiline False, tabs that do not fit stay on one row and the control shows
                ' scroll arrows instead of wrapping them.
                frmMain.TabControl1.Multiline = True
            Else
                frmMain.TabControl1.Multiline = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Tabs Style"), _
   System.ComponentModel.Description("Indicates whether the tabs visually change when mouse passes over them")> _
    Public Property HotTrackTabs() As Boolean
        Get
            Return ChkHotTrack
        End Get
        Set(ByVal value As Boolean)
            Me.ChkHotTrack = value
            If Me.ChkHotTrack Then
                ' HotTrack highlights a tab header while the mouse is over it.
                frmMain.TabControl1.HotTrack = True
            Else
                frmMain.TabControl1.HotTrack = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Tabs Style"), _
     System.ComponentModel.Description("Closes the selected tab after double-clicking it")> _
    Public Property DoubleClickToClose() As Boolean
        Get
            Return ChkDoubleClickClose
        End Get
        Set(ByVal value As Boolean)
            ' As with EscKeyWillExit, only the field changes here and TabControl1 is untouched.
            Me.ChkDoubleClickClose = value
        End Set
    End Property

    <System.ComponentModel.Category("Tabs Style"), _
 System.ComponentModel.Description("Determines whether the tabs appear on the top or the bottom of the Control")> _
    Public Property AlignTop() As Boolean
        Get
            Return ChkTabAlignTop
        End Get
        Set(ByVal value As Boolean)
            Me.ChkTabAlignTop = value
            ' False always means Bottom; this setter never chooses the Left or Right TabAlignment
            ' values.
            If Me.ChkTabAlignTop Then
                frmMain.TabControl1.Alignment = TabAlignment.Top
            Else
                frmMain.TabControl1.Alignment = TabAlignment.Bottom
            End If

        End Set
    End Property
    <System.ComponentModel.Category("Tabs Style"), _
   System.ComponentModel.Description("Determines whether the control accepts tabs to be rearranged")> _
    Public Property AllowDrag() As Boolean
        Get
            Return ChkAllowDrag
        End Get
        Set(ByVal value As Boolean)
            Me.ChkAllowDrag = value
            ' AllowDrag maps to AllowDrop, which only lets TabControl1 receive drag-and-drop
            ' events; moving the tabs depends on handlers for those events.
            If Me.ChkAllowDrag Then
                frmMain.TabControl1.AllowDrop = True
            Else
                frmMain.TabControl1.AllowDrop = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Tabs Style"), _
   System.ComponentModel.Description("Determines whether the the tab size should be increased or decreased")> _
    Public Property IncreasedSize() As Boolean
        Get
            Return ChkTabSize
        End Get
        Set(ByVal value As Boolean)
            Me.ChkTabSize = value
            ' Each set builds a new Font, and the tab header height follows the font size. For
            ' example, True gives Courier New at 10.25 points and larger tabs, while False gives
            ' 8.25 points.
            If Me.ChkTabSize Then
                frmMain.TabControl1.Font = New System.Drawing.Font("Courier New", 10.25!, System.Drawing.FontStyle.Regular)
            Else
                frmMain.TabControl1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular)
            End If

        End Set
    End Property
    <System.ComponentModel.Category("Tabs Style"), _
    System.ComponentModel.Description("Indicates whether the component should draw right-to-left for RTL languages, like Arabic and Hebrew")> _
    Public Property RightToLeft() As Boolean
        Get
            Return ChkRightToLeft
        End Get
        Set(ByVal value As Boolean)
            Me.ChkRightToLeft = value
            ' RightToLeftLayout mirrors the control only while RightToLeft is Yes, so the two are
            ' set together and cleared together.
            If Me.ChkRightToLeft Then
                ' The enum is fully qualified because, inside this class, the bare name
                ' RightToLeft binds to this Boolean property.
                frmMain.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                frmMain.TabControl1.RightToLeftLayout = True
            Else
                frmMain.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
                frmMain.TabControl1.RightToLeftLayout = False

            End If

        End Set
    End Property
    <System.ComponentModel.Category("Tabs Style"), _
    System.ComponentModel.Description("Determines whether there should be a hint referring to the file path after hovering the mouse over a specific tab")> _
    Public Property ShowToolTips() As Boolean
        Get
            Return ChkShowToolTips
        End Get
        Set(ByVal value As Boolean)
            Me.ChkShowToolTips = value
            If Me.ChkShowToolTips Then
                ' While the mouse hovers over a tab, TabControl.ShowToolTips displays that page's
                ' own ToolTipText.
                frmMain.TabControl1.ShowToolTips = True
            Else
                frmMain.TabControl1.ShowToolTips = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Saves every setting to Settings.ini (INI.ini for those FrmMain reads) under its own section and key. Each value is written as
    ''' CStr of a Boolean, which gives the text "True" or "False". The path here is built from
    ''' frmMain.App_Path, but ReadSettings uses Application.StartupPath. Both must name the same
    ''' folder for the saved values to load.
    ''' </summary>
    Public Sub WriteSettings()
        '--Write RichEdit Settings--'
        frmMain.INIWrite(frmMain.App_Path & "\INI.ini", "Exit", "Exit-Escape-key", CStr(Me.ChkESC2Exit))
        ' The sources below mix fields and property getters. Every getter here only returns its
        ' field, so both give the same value.
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "APP_SWW", "SWWBool", CStr(Me.ChkStartWithWinodws))
        '--Write Color Dialog Settings--'
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "COLOR_Full", "FullBool", CStr(Me.ColorDialogAllowFullOpen))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "COLOR_Open", "FullOpenBool", CStr(ColorDialogFullOpen))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "COLOR_ANY", "colorBool", CStr(Me.AnyColor))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "COLOR_SOLID", "solidBool", CStr(SolidColorOnly))
        '--Write Font Dialog Settings--'
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "FONT_Scripts", "scriptBool", CStr(ScriptsOnly))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "FONT_Simulation", "fontSimBool", CStr(AllowSimulation))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "FONT_EFFECTS", "showeffectsbool", CStr(ShowEffects))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "FONT_SHOWCOLOR", "ShowcolorBool", CStr(ShowColor))

        '--Write Spell Check Settings--'
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "SPELL_Alert", "alertBool", CStr(AlertComplete))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "SPELL_IgnoreCaps", "capBool", CStr(IgnoreCaps))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "SPELL_IgnoreHTML", "htmlBool", CStr(IgnoreHTML))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "SPELL_IgnoreDigits", "digitsBool", CStr(IgnoreWordsWithDigits))
        '--Write Tab Settings--'

        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "TAB_MULTILINE", "multiBool", CStr(MultiLineTabs))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "TAB_HotTrack", "hottrackBool", CStr(HotTrackTabs))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "TAB_dblClick", "doubleClickBool", CStr(DoubleClickToClose))
        ' The Tab section of INI.ini holds two keys, Direction-TOP here and TabFontSizeBIG below,
        ' and ReadSettings must use the same names to find them.
        frmMain.INIWrite(frmMain.App_Path & "\INI.ini", "Tab", "Direction-TOP", CStr(AlignTop))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "TAB_Draggable", "dragBool", CStr(AllowDrag))
        frmMain.INIWrite(frmMain.App_Path & "\INI.ini", "Tab", "TabFontSizeBIG", CStr(IncreasedSize))
        ' The right-to-left flag is stored in the Paragraph section, even though its setter
        ' changes only TabControl1.
        frmMain.INIWrite(frmMain.App_Path & "\INI.ini", "Paragraph", "RightToLeftTRUE", CStr(RightToLeft))
        frmMain.INIWrite(frmMain.App_Path & "\Settings.ini", "TAB_Tooltips", "tooltipBool", CStr(ShowToolTips))
    End Sub

    ''' <summary>
    ''' Loads every setting from Settings.ini (INI.ini for those FrmMain reads). The last argument of each INIRead call is the value
    ''' this method supplies for that setting. Section and key names must stay identical to the ones
    ''' in WriteSettings, or a renamed setting falls back to that value.
    ''' </summary>
    Public Sub ReadSettings()
        '--Read RichEdit Settings--'
        ChkESC2Exit = frmMain.INIRead(Application.StartupPath & "\INI.ini", "Exit", "Exit-Escape-key", False)
        ' This is assigned to the field, not the property, so loading never writes to the Run
        ' key. The two color dialog lines that follow go through their setters, so
        ' ColorDialog1 gets the loaded AllowFullOpen and FullOpen values at once.
        ChkStartWithWinodws = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "APP_SWW", "SWWBool", False)
        '--Read Color Dialog Settings--'
        Me.AllowFullOpen = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "COLOR_Full", "FullBool", True)
        ' A worked example of the defaults: with no Settings.ini present, this block leaves
        ' ColorDialog1 with AllowFullOpen True, FullOpen False, AnyColor False and SolidColorOnly
        ' True.
        Me.FullOpen = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "COLOR_Open", "FullOpenBool", False)
        Me.AnyColor = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "COLOR_ANY", "colorBool", False)
        Me.SolidColorOnly = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "COLOR_SOLID", "solidBool", True)


        '--Read Font Dialog Settings--'
        Me.ScriptsOnly = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "FONT_Scripts", "scriptBool", True)
        ' With no stored values, all four font options come back True, so FontDialog1 starts with
        ' scripts only, simulations, effects and color all enabled.
        Me.AllowSimulation = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "FONT_Simulation", "fontSimBool", True)
        Me.ShowEffects = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "FONT_EFFECTS", "showeffectsbool", True)
        Me.ShowColor = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "FONT_SHOWCOLOR", "ShowcolorBool", True)

        '--Read Spell Check Settings--'
        Me.AlertComplete = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "SPELL_Alert", "alertBool", True)
        ' Each spell check setting defaults to True, so a first run alerts on completion and skips
        ' all-caps words, HTML and words containing digits.
        Me.IgnoreCaps = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "SPELL_IgnoreCaps", "capBool", True)
        Me.IgnoreHTML = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "SPELL_IgnoreHTML", "htmlBool", True)
        Me.IgnoreWordsWithDigits = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "SPELL_IgnoreDigits", "digitsBool", True)
        '--Read Tab Settings--'
        Me.MultiLineTabs = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "TAB_MULTILINE", "multiBool", True)
        Me.HotTrackTabs = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "TAB_HotTrack", "hottrackBool", True)
        ' Goes through the setter, which only stores the field, so no control changes on this
        ' line.
        Me.DoubleClickToClose = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "TAB_dblClick", "doubleClickBool", True)
        ' The default of True keeps the tabs on top when INI.ini has no Direction-TOP key.
        Me.AlignTop = frmMain.INIRead(Application.StartupPath & "\INI.ini", "Tab", "Direction-TOP", True)
        Me.AllowDrag = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "TAB_Draggable", "dragBool", True)
        ' The default of True means a missing key gives the 10.25-point tab font.
        Me.IncreasedSize = frmMain.INIRead(Application.StartupPath & "\INI.ini", "Tab", "TabFontSizeBIG", True)
        ' This is the only tab default that is False, so on a first run the tabs are laid out left
        ' to right.
        Me.RightToLeft = frmMain.INIRead(Application.StartupPath & "\INI.ini", "Paragraph", "RightToLeftTRUE", False)
        Me.ShowToolTips = frmMain.INIRead(Application.StartupPath & "\Settings.ini", "TAB_Tooltips", "tooltipBool", True)
    End Sub

End Class
