' Fills the settings form when it loads. Values from several ini files go into the radio buttons,
' numeric boxes and text fields, an ApplicationSettings object is read and bound to the property
' grid, and user settings are loaded. It then enables the run-command registration option only for
' an administrator token and copies the main form's TopMost state. It also enables the
' line-numbering sub-options from the line-numbering checkbox and relabels the controls in the
' language whose menu item is checked on the main form. Everything runs in one Load handler, so
' the order of these steps fixes what each later step sees.
Imports System.Security.Principal
Partial Public Class FrmAppSetts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form instance is first shown. An ini value that cannot be converted makes this
    ''' handler throw before the later steps run, including the admin check and the language
    ''' relabelling.
    ''' </summary>
    Private Sub AppSetts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies a visual theme to the tree view's native window through the Win32 SetWindowTheme
        ' call. The theme name comes from the MStrs table, and passing Nothing leaves the sub-id
        ' list unset.
        SetWindowTheme(TV_Settings.Handle, mPrivate.MStrs(MSTR_THEME), Nothing)
        'read from ini
        RB_ExplorereIntegration.Checked = CBool(FrmMain.INIRead(Application.StartupPath & MSTR_FILEMMTYPES, MSTR_MIMETYPE, MSTR_DEFAULT, MSTR_IMGDEFAULT))
        ' Each ini path is the application startup folder joined to a file-name constant, so the
        ' ini files are read from beside the executable. CBool accepts "True"/"False" or a numeric
        ' string, where zero gives False; any other text throws InvalidCastException.
        RB_RegisterRunCmd.Checked = CBool(FrmMain.INIRead(Application.StartupPath & MSTR_FILEMMRUNCMDS, MSTR_RUNCMD, MSTR_DEFAULT, MSTR_IMGDEFAULTCMD))
        ' CDec needs a numeric string, and NumericUpDown.Value throws ArgumentOutOfRangeException
        ' when the number lies outside the control's Minimum..Maximum. For example, with a Maximum
        ' of 100 a stored 250 stops the load here.
        NumericUpDown1.Value = CDec(FrmMain.INIRead(Application.StartupPath & MSTR_FILEINICONTROL, MSTR_TIT, MSTR_NMP3TIT))
        ' Same conversion rules as the line above, but this INIRead call passes a fourth argument
        ' where the previous one passes three.
        NumericUpDown2.Value = CDec(FrmMain.INIRead(Application.StartupPath & MSTR_FILEINICONTROL, MSTR_SIL, MSTR_SILVAL, MSTR_SILVALDEFVAL))
        ' Both header boxes pass the same final argument to INIRead and differ only in the key
        ' names they read.
        TB_Header1.Text = FrmMain.INIRead(Application.StartupPath & MSTR_FILEOTHERDATA, MSTR_HEADER1VAL, MSTR_PAGEHEADER1, MTR_PAGEDEFAULTHEADER)
        TB_Header2.Text = FrmMain.INIRead(Application.StartupPath & MSTR_FILEOTHERDATA, MSTR_HEADER2VAL, MSTR_PAGEHEADER2, MTR_PAGEDEFAULTHEADER)
        ' Text is assigned directly rather than by selecting a list item, so whatever string the
        ' ini holds is what the box shows.
        CB_Delimiter.Text = FrmMain.INIRead(Application.StartupPath & MSTR_FILEOTHERDATA, MSTR_DELIM, MSTR_DELIMVAL, MSTR_DEFDELIM)

        'read from ini end


        MySettings = New ApplicationSettings

        ' Settings are read before the object is handed to the grid, because the grid takes the
        ' property values it displays at the moment SelectedObject is assigned.
        MySettings.ReadSettings()

        UserSettings.LoadUserSettings()

        PropertyGrid1.SelectedObject = MySettings
        ' Grid categories start collapsed while every node of the settings tree is expanded, so
        ' all pages are listed in the tree but property details open only on demand.
        PropertyGrid1.CollapseAllGridItems()
        TV_Settings.ExpandAll()

        'check if we've got administrator priveledges for dll registering
        Dim currentWi As WindowsIdentity = WindowsIdentity.GetCurrent()
        ' The role test uses the current process token. Under UAC, a member of Administrators
        ' running unelevated gets False here, which is the case the warning label asks the user to
        ' change.
        Dim p As New WindowsPrincipal(currentWi)
        Dim Admin As Boolean = p.IsInRole(WindowsBuiltInRole.Administrator)
        ' Disposed only after IsInRole has run; the principal that wraps this identity is not used
        ' again.
        currentWi.Dispose()
        ' Only the run-command option depends on elevation, and the explorer-integration option
        ' stays enabled either way. The warning label is visible exactly when that option is
        ' disabled.
        If Admin = True Then
            RB_RegisterRunCmd.Enabled = True
            LBL_Admin.Visible = False
        Else
            RB_RegisterRunCmd.Enabled = False
            LBL_Admin.Visible = True
        End If

        ' Mirrors the main window so that a topmost main form cannot cover this dialog. The value
        ' is copied once here and is not tracked afterwards.
        If FrmMain.TopMost = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' The grid, margin, leading-zero and anti-alias options belong to line numbering, so their
        ' enabled state follows CB_UseLineNum as it stands at this point, after all the loading
        ' above. This is evaluated only at load time.
        If CB_UseLineNum.Checked = True Then
            CB_ShowGrid.Enabled = True
            CB_ShowMargin.Enabled = True
            CB_ShowZeros.Enabled = True
            CB_AntiAlias.Enabled = True
        Else
            CB_ShowGrid.Enabled = False
            CB_ShowMargin.Enabled = False
            CB_ShowZeros.Enabled = False
            CB_AntiAlias.Enabled = False
        End If

        'get the language of the main form
        If FrmMain.EnglishdefaultToolStripMenuItem.Checked = True Then
            ' The language comes from whichever language menu item is checked on the main form,
            ' tested in the order English, Turkish, Arabic. The first checked item wins, and if
            ' none is checked every control keeps its designer text.
            Me.Text = "RichEdit Settings"
            LBL_LJD.Text = "Always justify document"
            GB1_Page2.Text = "Tabs options:"
            GB2_Page2.Text = "Undo level:"
            GB1_Page3.Text = "Tabs placement"
            GB2_Page3.Text = "Tabs visual appearance:"
            GB3_Page3.Text = "Document type:"
            GB4_Page3.Text = "Borderstyle:"
            GB1_Page4.Text = "Image items size:"
            GB1_Page5.Text = "Default zoom level:"
            GB1_Page6.Text = "On Startup:"
            GB1_Page7.Text = "Enable debug console:"
            GB1_Page8.Text = "On error marker:"
            GB2_Page8.Text = "Auto correction:"
            GB5_Page1.Text = "Open file dialogue default view:"
            GB5_Page2.Text = "Application base language:"
            RB_Images.Text = "Images"
            RB_Text.Text = "Text"
            RB_RichEdit.Text = "RichEdit"
            RB_WindowsDefault.Text = "Windows default"
            CB_MultipleInstances.Text = "Allow running multiple instances of richedit"
            CB_ShowConfirmation.Text = "Show notification icon in systray when minimized"
            CB_ScrollVisible.Text = "Display the scroll bar even when IDE/Document is not overflowing"
            RB_Points.Text = "Points"
            RB_Centimetres.Text = "Centimetres."
            RB_Pixels.Text = "Pixels"
            RB_Inches.Text = "Inches"
            RB_Etched.Text = "Etched"
            RB_Sunken.Text = "Sunken"
            RB_RaisedOuter.Text = "Raised outer"
            RB_Flat.Text = "Flat"
            RB_Top.Text = "Top"
            RB_Bottom.Text = "Bottom"
            RB_ExplorereIntegration.Text = "Allow RichEdit to integrate itself in explorer's context menu (create IME File Mime Types and register its *pertinent* Dll)"
            RB_RegisterRunCmd.Text = "Allow RichEdit to be launched from explorer's context menu (create an entry for the default run command in the registry)"
            ' Two literals joined with vbNewLine pairs put a blank line between the problem and
            ' the instruction. The label is only visible when the elevation check above returned
            ' False.
            LBL_Admin.Text = "Registering a dll needs administrator priveledges! " & vbNewLine & vbNewLine & _
            "You seem to be running this process without elevating Richedit's priveledges! " & vbNewLine & "Please run richedit as administrator to access this feature."
            LNK_DesktopShortcut.Text = "Integrate richedit as a shortcut in desktop's contextual menu (this does NOT create a shortcut on your desktop)"
            CB_AutoFocusNewTabs.Text = "Automatically focus new tabs when they are added"
            CB_AutoFocusSwapTabs.Text = "Automatically focus tab when swapped using drag and drop or code"
            CB_HighlightURLs.Text = "Highlight URLs found on a browser"
            CB_OpenLicenseRichEdit.Text = "Open license.rtf document in new tab when launching RichEdit"
            CB_RememberLastFile.Text = "Remember the last few files that where open before richedit exited"
            LBL_VisibleRecents.Text = "Maximum number of recently opened files to display"
            CB_UseLineNum.Text = "Enable line numbering and display margins beside the Document"
            CB_ShowGrid.Text = "Show grid lines (this option and the users' accessability settings affect behaviour of grid)"
            CB_ShowMargin.Text = "Display a margin reference on the line numbers texbox"
            CB_ShowZeros.Text = "Show leading zeros in front of the numbers in line numbers textbox"
            CB_AntiAlias.Text = "Enable line numbering text anti-aliasing"
            NTC1.Text = "Middle mouse button actions:"
            CB_AutoCopyMouseSel.Text = "Automatically copy selected text to clipboard when mouse button is released"
            CB_CTRLPressed.Text = "Pasting from clipboard requires control key to be pressed"
            CB_ShowHeader.Text = "Show header"
            CB_ShowFooter.Text = "Show footer"
            LNK_RestoreDefault1.Text = "Restore default"
            LNK_RestoreDefault2.Text = "Restore default"
            CB_EnableAutosave.Text = "Enable automatic save / recovery"
            LBL_TimeInterval.Text = "Time interval:"
            LBL_Minutes.Text = "Minutes"
            RB_CurrentFile.Text = "Current file only."
            RB_AllOpenedFiles.Text = "All opened files"
            CB_LosesFocus.Text = "Whenever RichEdit loses focus"
            BTN_OK.Text = "OK"
        ElseIf FrmMain.TurkishToolStripMenuItem.Checked = True Then
            Me.Text = "RichEdit Ayarlar"
            LBL_LJD.Text = "Evraklar, yatay hizaya göre ayarlansın"
            GB1_Page2.Text = "Sekme seçenekleri:"
            GB2_Page2.Text = "Geri al seviyesi:"
            GB1_Page3.Text = "Sekme yerleşimi"
            GB2_Page3.Text = "Sekme görüntüleme:"
            GB3_Page3.Text = "Evrak tipi:"
            GB4_Page3.Text = "Çerçeve şekli:"
            GB1_Page4.Text = "Öge büyüklükleri:"
            GB1_Page5.Text = "Yakınlaştırma:"
            GB1_Page6.Text = "Açılış:"
            GB1_Page7.Text = "Debug Konsolu etkin haldeyken:"
            GB1_Page8.Text = "Hatalı imla işaretleme:"
            GB2_Page8.Text = "Otomatik düzeltme:"
            GB5_Page1.Text = "Dosya aç diyaloğu ön görünümü:"
            GB5_Page2.Text = "Uygulama çekirdek dili:"
            RB_Images.Text = "İmajlar"
            RB_Text.Text = "Metin"
            RB_RichEdit.Text = "Rich Edit"
            RB_WindowsDefault.Text = "Windows varsayılanı"
            CB_MultipleInstances.Text = "Richedit'ın çift pencere açılmasına izin ver"
            CB_ShowConfirmation.Text = "Uygulama küçültülünce sistem tepsisine göstergeç ikonu yerleştirilsin"
            CB_ScrollVisible.Text = "Dokuman yüksekliği göstergeçten uzun olsada kaydırma çubuğu daima görülsün"
            RB_Points.Text = "Noktalar"
            RB_Centimetres.Text = "Santimetreler"
            RB_Pixels.Text = "Piksel"
            RB_Inches.Text = "İnç"
            RB_Etched.Text = "Çukur"
            RB_Sunken.Text = "Basık"
            RB_RaisedOuter.Text = "Yüksek dış"
            RB_Flat.Text = "Düz"
            RB_Top.Text = "Üst"
            RB_Bottom.Text = "Alt"
            ' The & with line continuation only keeps the source line short. The label receives
            ' one unbroken string, with the leading space of the second literal separating the two
            ' parts.
            RB_ExplorereIntegration.Text = "RichEdit'ın kendisini Explorer'in Dağarcık tepsisine yerleştirmesine izin ver" & _
            " (IME Dosya Mime tiplerini ve ilgili Dll yaratır ve kaydeder)"
            RB_RegisterRunCmd.Text = "Explorer'ın dağarcık tepsisinden tıklayarak RichEdit'ı başlatmasına izin ver" & _
            " (RegEdit Varsayılan yürüt komutuna kayıt oluşturur)"
            LBL_Admin.Text = "Bir dll'i kayıtdefterine eklemek için bazı yetki adımları uygulamanız gerekir! " & vbNewLine & vbNewLine & _
            "Bu süreçde, Richedit yönetici yetkilerine ulaşamadı! " & vbNewLine & _
            "RichEdit'ı bu özelliği kullanırken yönetici olarak çalıştırın."
            LNK_DesktopShortcut.Text = "RichEdit kısayolunu masaüstü dağarcık tepsisine ekle " & _
            "(Buda sadece tepsiye ekleyecek. Direkt olarak masaüstüne kısayol eklemeyecek.)"
            CB_AutoFocusNewTabs.Text = "Yeni eklenen sekmeye otomatik odaklan"
            CB_AutoFocusSwapTabs.Text = "Sürükle bırak veya kod yolluyla değiştiğinde otomatik odaklan"
            CB_HighlightURLs.Text = "İnternet bağlantısı adreslerini tarayıcıda kalın göster"
            CB_OpenLicenseRichEdit.Text = "Uygulama açılırken license.rtf belgesini yeni sekmede aç"
            CB_RememberLastFile.Text = "RichEdit kapandığında, önceden açık bulunan dosyaları hatırla"
            LBL_VisibleRecents.Text = "Gösterilecek, son açılan dosya miktarı"
            CB_UseLineNum.Text = "Satır numaralandırmayı etkinleştir ve evrağın paralelinde marjin görüntülensin"
            CB_ShowGrid.Text = "Izgara çzigilerini göster (Bu ayar ve kullanıcı erişebilirlik tercihleri, ızgaranın davranısını etkilemektedir)"
            CB_ShowMargin.Text = "Satır numaralandırıcısı'un yanındaki marjin'e referans göster"
            CB_ShowZeros.Text = "Satır numaralandırıcısı'un içindeki sayıların ön sıfirlarını göster"
            CB_AntiAlias.Text = "Satır numaralandırma yazı tipini yumuşat (Anti-Inceleme etkisi yapar)"
            ' Unlike the other branches, vbNewLine forces this heading onto two lines, which the
            ' label's size has to accommodate.
            NTC1.Text = "Orta mouse tuşuna basıldığındaki" & vbNewLine & "islemler:"
            CB_AutoCopyMouseSel.Text = "Yazıyı fareyle seçtikten sonra fare tuşunu bıraktığında, otomatik olarak panoya kopyala"
            CB_CTRLPressed.Text = "Yapıştırırken, Ctrl tuşu a basılmış olması gerksin"
            CB_ShowHeader.Text = "Baslığı göster"
            CB_ShowFooter.Text = "Dip notu göster"
            LNK_RestoreDefault1.Text = "Varsayılana al"
            LNK_RestoreDefault2.Text = "Varsayılana al"
            CB_EnableAutosave.Text = "Otomatik kayıt / Geri getirme etkin olsun"
            LBL_TimeInterval.Text = "Zaman aralığı:"
            LBL_Minutes.Text = "Dakika"
            RB_CurrentFile.Text = "Yalnızca şu an seçili olan dosyanın değişikliklerini kaydet"
            RB_AllOpenedFiles.Text = "Açık olan bütün dosyaların değişikliklerini kaydet"
            CB_LosesFocus.Text = "RichEdit odaklanmasını kaybettiğinde."
            BTN_OK.Text = "TAMAM"
        ElseIf FrmMain.ArabicToolStripMenuItem.Checked = True Then
            Me.Text = "RichEdit Ayarlar"
            LBL_LJD.Text = "Document justification Align Right (Needs restart)"
            GB1_Page2.Text = "Tab şeçenekleri:"
            GB2_Page2.Text = "Son Adım:"
            GB1_Page3.Text = "Tab Placement"
            GB2_Page3.Text = "Tab Gösterişi:"
            GB3_Page3.Text = "Dosya Şekli:"
            GB4_Page3.Text = "Ön Taraf:"
            GB1_Page4.Text = "Resmin Büyüklüğü:"
            GB1_Page5.Text = "Giriş Ayarı:"
            GB1_Page6.Text = "Yükleniyor:"
            GB1_Page7.Text = "Hata Ayıklayıcı ekranını Etkinleştir:"
            GB1_Page8.Text = "Yazım Hataları:"
            GB2_Page8.Text = "Otomatik Düzelt:"
            GB5_Page1.Text = "Dosya Aç penceresinin giriş görüntüsü:"
            GB5_Page2.Text = "Ana Dil:"
            RB_Images.Text = "Görseller"
            RB_Text.Text = "Metin"
            RB_RichEdit.Text = "Rich Edit"
            RB_WindowsDefault.Text = "Windows"
            CB_MultipleInstances.Text = "Birçok örnek calıştırmaya izin ver"
            CB_ShowConfirmation.Text = "Sistem tepsisinde Bildirim ikonunu göster durum küçültüldünde"
            CB_ScrollVisible.Text = "Kaydırma çubuğu IDE/Dökümanda daima gözüksün"
            RB_Points.Text = "Noktalar"
            RB_Centimetres.Text = "Santimetre"
            RB_Pixels.Text = "Pikseller"
            RB_Inches.Text = "inç"
            RB_Etched.Text = "Çizilmiş"
            RB_Sunken.Text = "İçeri Dönük"
            RB_RaisedOuter.Text = "Değişik"
            RB_Flat.Text = "Düz"
            RB_Top.Text = "Üst"
            RB_Bottom.Text = "Alt"
            RB_ExplorereIntegration.Text = "Richedit'in explorerin sağ tık menüsüne entegre olmasına izin ver"
            RB_RegisterRunCmd.Text = "Richedit'in explorerin sağ tık menüsüne çalıştırma olarak entegre olmasına izin ver"
            ' Unlike the other branches, this message has no vbNewLine breaks, so the label shows
            ' a single line.
            LBL_Admin.Text = "Dll kayıtı için yoneticinin izin vermesi gerekir "
            LNK_DesktopShortcut.Text = "Görev çubuğunda sağ tık menüsüne kısayol oluştur"
            CB_AutoFocusNewTabs.Text = "Yeni eklenen sekmeyi otomatik olarak aç"
            CB_AutoFocusSwapTabs.Text = "Sekmeler birbiriyle yer değiştirilirken otomatik odaklan"
            CB_HighlightURLs.Text = "Internet Bağlantı Adresleri tarayıcıada daha kalın göster"
            CB_OpenLicenseRichEdit.Text = "License.rtf dokumanını yeni sekmede Uygulama baslangıcında aç"
            CB_RememberLastFile.Text = "Uygulamanın kapatıldığında son açık olan dosyayı hatırla"
            LBL_VisibleRecents.Text = "Gösterilecek son açılan maksimum dosya sayısı"
            CB_UseLineNum.Text = "Satır numaralandırmayı ve kağıdın yanında kenar boşluğunu etkinleştir "
            CB_ShowGrid.Text = "Cizgileri göster(Kullancı erişebilirliği ayarları Izgara davranışını etkiler)"
            CB_ShowMargin.Text = "Satır numarası referansını kenar boşlukları kısmında göster "
            CB_ShowZeros.Text = "Satır numaralandırmanın önüne sıfır koy"
            CB_AntiAlias.Text = "Numaralandırmada anti-flas etkinleştir"
            NTC1.Text = "Farenin tekeridine basıldığı zaman:"
            CB_AutoCopyMouseSel.Text = "Fare bırakıldığında metin panoya otomatik kopyalanır"
            CB_CTRLPressed.Text = "Ctrl tuşu yapıştırma yapılırken basılıda tutulsun"
            CB_ShowHeader.Text = "Başlığı Göster"
            CB_ShowFooter.Text = "Dip notu Göster"
            LNK_RestoreDefault1.Text = "Varsayılan konuma getir"
            LNK_RestoreDefault2.Text = "Varsayılan konuma getir"
            CB_EnableAutosave.Text = "Otomatik kayıt / Kurtarma"
            LBL_TimeInterval.Text = "Zaman aralığı:"
            LBL_Minutes.Text = "Dakika"
            RB_CurrentFile.Text = "Sadece geçerli dosya"
            RB_AllOpenedFiles.Text = "Tüm açık dosyalar"
            CB_LosesFocus.Text = "RichEdit Odaklanma yaptığında"
            ' Relabelling happens only in this Load handler, so checking another language item on
            ' the main form while this dialog is open leaves its texts unchanged until a new
            ' instance loads.
            BTN_OK.Text = "Tamam"
        End If
    End Sub

End Class
