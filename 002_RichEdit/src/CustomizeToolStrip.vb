Imports System.Windows.Forms

''' <summary>
''' Lets the user reorder and hide a ToolStrip's items through FrmCustomizeDialog, and encodes a
''' layout as a string of "|"-prefixed item Names with "|ToolBarSeparator" for each separator, such
''' as "|Bold|ToolBarSeparator|Italic"; ShowDialog returns such a string and
''' UpdateToolStripWithString applies one.
''' </summary>
Public Class CustomizeToolStrip
    ''' <summary>
    ''' Must be set before ShowDialog or UpdateToolStripWithString, since both enumerate its Items.
    ''' </summary>
    Public ToolStrip As ToolStrip
    ''' <summary>
    ''' ShowDialog looks up every one of the thirteen keys that SetEnglishDictionary adds, so a
    ''' replacement dictionary missing any of them throws KeyNotFoundException.
    ''' </summary>
    Public LanguageStrings As New Dictionary(Of CustomizableToolStripLanguageStrings, String)
    ''' <summary>
    ''' Layout applied by the Ignore result and by an empty saved string; when it is empty, the
    ''' restore button is hidden.
    ''' </summary>
    Public DefaultSetting As String = ""

    Public Sub SetEnglishDictionary()
        Dim Dictionary As New Dictionary(Of CustomizableToolStripLanguageStrings, String)
        Dictionary.Add(CustomizableToolStripLanguageStrings.Add, "Add")
        Dictionary.Add(CustomizableToolStripLanguageStrings.AvailableToolBarButtons, "Available ToolBar Buttons:")
        Dictionary.Add(CustomizableToolStripLanguageStrings.Cancel, "Cancel")
        Dictionary.Add(CustomizableToolStripLanguageStrings.CurrentToolBatButtons, "Current Toolbar Buttons:")
        Dictionary.Add(CustomizableToolStripLanguageStrings.MoveDown, "Move Down")
        Dictionary.Add(CustomizableToolStripLanguageStrings.MoveUp, "Move Up")
        Dictionary.Add(CustomizableToolStripLanguageStrings.OK, "OK")
        Dictionary.Add(CustomizableToolStripLanguageStrings.Remove, "Remove")
        Dictionary.Add(CustomizableToolStripLanguageStrings.Reset, "Reset")
        Dictionary.Add(CustomizableToolStripLanguageStrings.Separator, "Separator")
        Dictionary.Add(CustomizableToolStripLanguageStrings.TitleBar, "Customize ToolBar")
        Dictionary.Add(CustomizableToolStripLanguageStrings.WarningTitle, "Invalid Choice")
        Dictionary.Add(CustomizableToolStripLanguageStrings.WarningText, "Separators cannot be moved up or down.")
        Me.LanguageStrings = Dictionary
    End Sub

    Public Sub New()
        SetEnglishDictionary()
    End Sub

    ''' <summary>
    ''' English strings load first, so a Nothing LanguageStrings keeps them; a given dictionary
    ''' replaces them whole rather than being merged.
    ''' </summary>
    Public Sub New(ByVal ToolStrip As ToolStrip,
                   Optional ByVal LanguageStrings As Dictionary(Of CustomizableToolStripLanguageStrings, String) = Nothing,
                   Optional DefaultString As String = "")
        SetEnglishDictionary()
        Me.ToolStrip = ToolStrip
        If LanguageStrings IsNot Nothing Then
            Me.LanguageStrings = LanguageStrings
        End If
        Me.DefaultSetting = DefaultString


    End Sub

    ''' <summary>
    ''' Fills ListView1 with the shown items in toolbar order and ListView2 with the hidden ones,
    ''' then acts on the dialog result: OK rebuilds from ListView1, Ignore rebuilds from
    ''' DefaultSetting, Cancel returns the layout as it was before, and any other result returns an
    ''' empty string.
    ''' </summary>
    Public Function ShowDialog() As String
        Dim ReturnString = ""

        Using FrmCustomizeDialog As New FrmCustomizeDialog
        If DefaultSetting = "" Then
            FrmCustomizeDialog.BTN_Restore.Visible = False
        End If
        FrmCustomizeDialog.LBL_AvailableButtons.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.AvailableToolBarButtons)
        FrmCustomizeDialog.LBL_CurrentButtons.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.CurrentToolBatButtons)
        FrmCustomizeDialog.BTN_Apply.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.OK)
        FrmCustomizeDialog.BTN_Cancel.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Cancel)
        FrmCustomizeDialog.BTN_Restore.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Reset)
        FrmCustomizeDialog.BTN_MoveUp.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.MoveUp)
        FrmCustomizeDialog.BTN_MoveDown.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.MoveDown)
        FrmCustomizeDialog.Button6.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Add)
        FrmCustomizeDialog.Button7.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Remove)
        FrmCustomizeDialog.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.TitleBar)
        FrmCustomizeDialog.Language_Separator = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Separator)
        ' Index 0 of ListView2 must already exist on the new form, or this line throws.
        FrmCustomizeDialog.ListView2.Items(0).Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Separator)
        FrmCustomizeDialog.Warning1 = LanguageStrings.Item(CustomizableToolStripLanguageStrings.WarningText)
        FrmCustomizeDialog.Warning2 = LanguageStrings.Item(CustomizableToolStripLanguageStrings.WarningTitle)


        ' Snapshot of the non-separator items taken before any rearranging; the rebuild loops
        ' search this list while they move items within ToolStrip.Items.
        Dim CurrentToolStripItems As New List(Of ToolStripItem)
        For Each Item As ToolStripItem In ToolStrip.Items
            If Not TypeOf Item Is ToolStripSeparator Then
                CurrentToolStripItems.Add(Item)
            End If
        Next


        For Each Item As ToolStripItem In ToolStrip.Items
            ' Items shown on the strip or pushed into its overflow count as current; hidden
            ' separators are dropped entirely.
            If Item.Visible Or Item.IsOnOverflow Then

                If TypeOf Item Is ToolStripSeparator Then
                    Dim lstv As New ListViewItem
                    lstv.Text = LanguageStrings.Item(CustomizableToolStripLanguageStrings.Separator)
                    lstv.Name = "ToolBarSeparator"

                    FrmCustomizeDialog.ListView1.Items.Add(lstv)

                Else
                    Dim lstv As New ListViewItem
                    ' Display text falls back from Text, with "&" mnemonic markers removed so
                    ' "&Bold" shows as "Bold", to ToolTipText, then Tag, and finally Name.
                    If Not Item.Text = "" Then
                        lstv.Text = Item.Text.Replace("&", "")
                    ElseIf Not Item.ToolTipText = "" Then
                        lstv.Text = Item.ToolTipText
                    ElseIf Item.Tag <> "" Then
                        lstv.Text = Item.Tag
                    Else
                        lstv.Text = Item.Name
                    End If

                    ' The Name ties a list entry back to its ToolStripItem and also keys its image
                    ' in ImageList1.
                    lstv.Name = Item.Name
                    If Not Item.Image Is Nothing Then
                        FrmCustomizeDialog.ImageList1.Images.Add(Item.Name, Item.Image)
                        lstv.ImageKey = Item.Name
                    End If
                    FrmCustomizeDialog.ListView1.Items.Add(lstv)
                End If
            Else
                If Not TypeOf Item Is ToolStripSeparator Then
                    Dim lstv As New ListViewItem
                    ' Hidden items use Text only, with no fallback, so one with empty Text appears
                    ' blank in ListView2.
                    lstv.Text = Item.Text.Replace("&", "")
                    lstv.Name = Item.Name
                    If Not Item.Image Is Nothing Then
                        FrmCustomizeDialog.ImageList1.Images.Add(Item.Name, Item.Image)
                        lstv.ImageKey = Item.Name
                    End If

                    FrmCustomizeDialog.ListView2.Items.Add(lstv)
                End If

            End If
        Next
        Dim ReturnSettingString = ""

        ' Now create the settings string to return in case of cancel
        For Each Item As ListViewItem In FrmCustomizeDialog.ListView1.Items
            If Item.Name = "ToolBarSeparator" Then
                ReturnSettingString = ReturnSettingString & "|ToolBarSeparator"
            Else
                ' A name is written only if an item on the strip still carries it; shown items
                ' Bold, a separator and Italic give "|Bold|ToolBarSeparator|Italic".
                For Each ToStripItm As ToolStripItem In ToolStrip.Items
                    If Item.Name = ToStripItm.Name Then
                        ReturnSettingString = ReturnSettingString & "|" & ToStripItm.Name
                        Exit For
                    End If
                Next
            End If
        Next


        ' Split runs before the leading "|" is stripped below, so "|Bold|Italic" splits into an
        ' empty entry, "Bold" and "Italic"; the empty entry matches only an item whose Name is
        ' empty.
        Dim CurrentListSplitted() As String = DefaultSetting.Split("|")

        If DefaultSetting.Length > 0 Then
            If DefaultSetting(0) = "|" Then
                ' This strip changes the DefaultSetting field itself, so it carries over to later
                ' calls.
                DefaultSetting = DefaultSetting.Substring(1)
            End If
        Else
            FrmCustomizeDialog.BTN_Restore.Visible = False
        End If


        Dim DialogeResult = FrmCustomizeDialog.ShowDialog

        If DialogeResult = Windows.Forms.DialogResult.Ignore Then
            ' Items are copied first because removing separators while enumerating ToolStrip.Items
            ' would change the collection mid-loop and throw.
            Dim TmpList As New List(Of ToolStripItem)
            For Each ToolStripItem In ToolStrip.Items
                TmpList.Add(ToolStripItem)
            Next

            For Each ToolStripItem As ToolStripItem In TmpList
                ' Separators are removed and recreated fresh below; other items are only hidden,
                ' so the same objects, with their handlers and images, can be shown again.
                If TypeOf ToolStripItem Is ToolStripSeparator Then
                    ToolStrip.Items.Remove(ToolStripItem)
                Else
                    ToolStripItem.Visible = False
                End If
            Next
            Dim k As Integer = 0

            For Each ToolBarString In CurrentListSplitted
                If ToolBarString = "ToolBarSeparator" Then
                    Dim x As New ToolStripSeparator
                    x.Name = "ToolBarSeparator" & New Random().Next.ToString
                    ToolStrip.Items.Add(x)
                    ReturnString = ReturnString & "|ToolBarSeparator"
                Else
                    For Each ToolStripItem As ToolStripItem In CurrentToolStripItems
                        If ToolBarString = ToolStripItem.Name Then
                            ' Removing and re-adding moves the item to the end, so items come out
                            ' in list order: entries "Italic", "Bold" leave Bold after Italic,
                            ' while unlisted items stay hidden ahead of them.
                            Dim y = ToolStrip.Items.Item(ToolStripItem.Name)
                            y.Visible = True
                            ToolStrip.Items.RemoveByKey(ToolStripItem.Name)
                            ToolStrip.Items.Add(y)
                            ReturnString = ReturnString & "|" & ToolStripItem.Name
                        End If
                    Next

                End If
                k += 1

            Next
        ElseIf DialogeResult = Windows.Forms.DialogResult.OK Then
            ' Same rebuild as the Ignore branch, but driven by ListView1 in the order the user
            ' left it.
            Dim TmpList As New List(Of ToolStripItem)
            For Each ToolStripItem In ToolStrip.Items
                TmpList.Add(ToolStripItem)
            Next

            For Each ToolStripItem As ToolStripItem In TmpList
                If TypeOf ToolStripItem Is ToolStripSeparator Then
                    ToolStrip.Items.Remove(ToolStripItem)
                Else
                    ToolStripItem.Visible = False
                End If
            Next
            Dim k As Integer = 0
            For Each item As ListViewItem In FrmCustomizeDialog.ListView1.Items
                If item.Name = "ToolBarSeparator" Then
                    Dim x As New ToolStripSeparator
                    x.Name = "ToolBarSeparator" & New Random().Next.ToString
                    ToolStrip.Items.Add(x)
                    ReturnString = ReturnString & "|ToolBarSeparator"
                Else
                    For Each ToolStripItem As ToolStripItem In CurrentToolStripItems
                        If item.Name = ToolStripItem.Name Then
                            Dim y = ToolStrip.Items.Item(ToolStripItem.Name)
                            y.Visible = True
                            ToolStrip.Items.RemoveByKey(ToolStripItem.Name)
                            ToolStrip.Items.Add(y)
                            ReturnString = ReturnString & "|" & ToolStripItem.Name
                        End If
                    Next

                End If
                k += 1
            Next
        ElseIf DialogeResult = Windows.Forms.DialogResult.Cancel Then
            ' Cancel leaves the strip untouched and returns the layout captured before the dialog
            ' opened.
            Return ReturnSettingString
        End If
        End Using
        ' Holds only names that matched an item, so it mirrors what was actually applied.
        Return ReturnString
    End Function

    ''' <summary>
    ''' Applies a saved layout string: one leading "|" is dropped, an empty string falls back to
    ''' DefaultSetting, all separators are removed and other items hidden, then each listed name is
    ''' shown and moved to the end; "|Bold|ToolBarSeparator|Italic" leaves Bold, a new separator and
    ''' Italic, with every other item hidden.
    ''' </summary>
    Public Sub UpdateToolStripWithString(ByVal SavedString As String)
        Dim SkipFirst = 0
        If SavedString.Length > 0 Then
            If SavedString(0) = "|" Then
                SkipFirst = 1
            End If
        End If
        If SkipFirst <> 0 Then
            SavedString = SavedString.Substring(1)
        End If

        ' A DefaultSetting that still begins with "|" is not stripped here, so its split starts
        ' with an empty entry that matches no item with a non-empty Name.
        If SavedString = "" Then
            SavedString = DefaultSetting
        End If
        Dim CurrentListSplitted() = SavedString.Split("|")
        Dim CurrentToolStripItems As New List(Of ToolStripItem)
        For Each Item As ToolStripItem In ToolStrip.Items
            If Not TypeOf Item Is ToolStripSeparator Then
                CurrentToolStripItems.Add(Item)
            End If
        Next

        Dim TmpList As New List(Of ToolStripItem)
        For Each ToolStripItem In ToolStrip.Items
            TmpList.Add(ToolStripItem)
        Next

        For Each ToolStripItem As ToolStripItem In TmpList
            If TypeOf ToolStripItem Is ToolStripSeparator Then
                ToolStrip.Items.Remove(ToolStripItem)
            Else
                ToolStripItem.Visible = False
            End If
        Next
        Dim k As Integer = 0

        ' A name listed twice is moved twice and ends at its later position; names with no
        ' matching item are skipped.
        For Each ToolBarString In CurrentListSplitted
            If ToolBarString = "ToolBarSeparator" Then
                Dim x As New ToolStripSeparator
                x.Name = "ToolBarSeparator" & New Random().Next.ToString
                ToolStrip.Items.Add(x)
            Else
                For Each ToolStripItem As ToolStripItem In CurrentToolStripItems
                    If ToolBarString = ToolStripItem.Name Then
                        Dim y = ToolStrip.Items.Item(ToolStripItem.Name)
                        y.Visible = True
                        ToolStrip.Items.RemoveByKey(ToolStripItem.Name)
                        ToolStrip.Items.Add(y)
                    End If
                Next

            End If
            k += 1

        Next


    End Sub
End Class
