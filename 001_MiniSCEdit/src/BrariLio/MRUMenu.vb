Imports System.IO
Imports System.Xml

Namespace BrariLio
    Public Class MRUMenu

#Region " Private Variables & Definitions "

        Private _MruList As New List(Of MruItem) 'Our Recently Opened Files list

        Private WithEvents _menuItem As MenuItem

        Private _mru As MenuItem 'Menu item containing the items in the MRU list
        Private Shared _width As Integer 'Width in characters of file names
        Private _FileName As String 'Name of the file containing the data for the MRU list
        Private _MaxItems As Integer 'Maximum number of items in MRU list
        Private _showClear As Boolean = True 'Show Clear MRU List menu option 
        Private _showClearText As String = "Clear Recent Files"
        Private _validate As Boolean = True 'Validate file paths exist before adding them
        Private _storeRelativePaths As Boolean = False 'Whether to store relative paths to files
        Private _autoResize As Boolean = True 'Fit the width of file names to the owner form
        Private _owner As Form 'Parent form
        Private WithEvents _frm As New Form 'Form used to show greater detail about MRU list
        Private WithEvents _listbox As New ListBox 'Listbox used to select item from details form
        Private _tt As New ToolTip 'ToolTip
        Private WithEvents _btnClear As New Button 'Clear button
        Private WithEvents _btnOpen As New Button 'Open button

        Private Structure MruItem
            Private _FilePath As String

            Public Property FilePath() As String
                Get
                    Return _FilePath
                End Get
                Set(ByVal value As String)
                    _FilePath = value
                End Set
            End Property

            Public ReadOnly Property Name() As String
                Get
                    'Trim it to no more than width places including one
                    'ellipsis
                    Dim widthMinusEllipsis As Integer = MRUMenu.Width - 3 - 1
                    Dim trimmedPath As String = FilePath
                    Dim diff As Integer = FilePath.Length - widthMinusEllipsis
                    If diff > 0 Then
                        trimmedPath = FilePath.Substring(0, 3) & "…" & FilePath.Substring(FilePath.Length - widthMinusEllipsis)
                    End If
                    Return trimmedPath
                End Get
            End Property
        End Structure

        Public Structure MruException
            Private _ErrorType As MruErrorType
            Public innerException As String
            Public message As String

            Public Property ErrorType() As MruErrorType
                Get
                    Return _ErrorType
                End Get
                Set(ByVal value As MruErrorType)
                    _ErrorType = value
                End Set
            End Property

            Public Enum MruErrorType As Integer
                FileNotFound = 1
                FileWontOpen = 2
                NoSave = 3
                NonExistantDir = 4
            End Enum
        End Structure

#End Region

#Region " Properties "
        Public Shared Property Width() As Integer
            Get
                If _width = 0 Then
                    _width = 35
                End If

                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
            End Set
        End Property

        Public Property FileName() As String
            Get
                Dim fileNameValue As String = _FileName
                If fileNameValue Is Nothing Or fileNameValue = "" Then
                    fileNameValue = Path.Combine(My.Application.Info.DirectoryPath, "mruSettings.xml")
                End If

                Return fileNameValue
            End Get
            Set(ByVal value As String)
                _FileName = value
            End Set
        End Property

        Public Property MaxItems() As Integer
            Get
                If _MaxItems = 0 Then
                    _MaxItems = 10 'Default MRU List size
                End If
                Return _MaxItems
            End Get
            Set(ByVal value As Integer)
                _MaxItems = value

                'Update the display to reflect input size
                buildMenu()
            End Set
        End Property

        Public Property ShowClearRecent(Optional ByVal title As String = "Clear Recent Items") As Boolean
            Get
                Return _showClear
            End Get
            Set(ByVal value As Boolean)
                _showClear = value
                _showClearText = title
            End Set
        End Property

        Public Property Validate() As Boolean
            Get
                Return _validate
            End Get
            Set(ByVal Value As Boolean)
                _validate = Value
            End Set
        End Property

        Public Property StoreRelativePaths() As Boolean
            Get
                Return _storeRelativePaths
            End Get
            Set(ByVal Value As Boolean)
                _storeRelativePaths = Value
            End Set
        End Property

        'Setting it again, as the owner's resize does, fits Width to the owner's width
        Public Property AutoResize() As Boolean
            Get
                Return _autoResize
            End Get
            Set(ByVal Value As Boolean)
                _autoResize = Value
                If Value And _owner IsNot Nothing Then
                    Width = Math.Max(10, _owner.Width \ Math.Max(1, TextRenderer.MeasureText("x", _owner.Font).Width))
                    buildMenu()
                End If
            End Set
        End Property
#End Region

#Region " Constructors/Destructors "
        Public Sub New(ByVal RecentMenu As MenuItem, ByVal owner As Form)
            _owner = owner
            _MruList.Clear()
            _mru = RecentMenu
            'sub buildMenu to draw the initial menu 
            'Also ensures files are loaded before the MRU file is loaded
            buildMenu()
        End Sub
#End Region

#Region " Methods & Functions "
        Public Sub AddItem(ByVal filePath As String)
            'Add it to our list bumping other items along.
            'If it already exists remove it before adding
            Dim fileIndex As Integer = itemExists(filePath)
            If fileIndex >= 0 Then
                'Remove the item as it will be added again as most recently used
                _MruList.RemoveAt(fileIndex)
            End If

            Dim newItem As New MruItem
            newItem.FilePath = filePath
            _MruList.Insert(0, newItem)

            'The menu is rebuilt every time a new item is added. Closed forms are
            'released and recreated so by the time the form closes and you access
            'the MRU list it isn't updated. That's why we need to load on startup.
            buildMenu()
        End Sub

        Public Sub Load()
            'Open the file and read in our data
            If File.Exists(FileName) Then

                'Open the xml file and process it
                Dim xDoc As New XmlDocument
                Try
                    xDoc.Load(FileName)

                    Dim mruListNode As XmlNodeList = xDoc.GetElementsByTagName("mruList").Item(0).ChildNodes
                    For Each child As XmlNode In mruListNode
                        Dim filePath As String = child.Attributes.ItemOf("path").Value
                        If _storeRelativePaths Then
                            filePath = transformPath(filePath, False) 'Transform back to an absolute path
                        End If

                        'Only add the file if it passes validation
                        If fileExists(filePath) Then
                            'Build the item to be added
                            Dim theItem As New MruItem
                            theItem.FilePath = filePath

                            _MruList.Add(theItem)
                        End If
                    Next

                    'Populate the menu with the new list
                    buildMenu()
                Catch ex As XmlException
                    'Could not open the file
                    Dim ErrorEx As New MruException
                    ErrorEx.ErrorType = MruException.MruErrorType.FileWontOpen
                    ErrorEx.innerException = ex.Message
                    ErrorEx.message = "Error opening the Recent Files settings file"

                    RaiseEvent MruError(ErrorEx)
                End Try
            Else
                'Load file not found
                Dim ErrorEx As New MruException
                ErrorEx.ErrorType = MruException.MruErrorType.FileNotFound
                ErrorEx.innerException = "File: " & FileName
                ErrorEx.message = "The MRU Settings file could not be found"

                RaiseEvent MruError(ErrorEx)
            End If
        End Sub

        Public Sub Clear()
            'Clear the recent files list
            'Confirm action
            Dim response As MsgBoxResult = MsgBox("Are you sure you would like to clear the list?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")
            If response = MsgBoxResult.Yes Then
                _MruList.Clear()

                'Rebuild our list
                buildMenu()
            End If
        End Sub

        Public Sub Save()
            'Write the list to the xml file specified in the FileName property
            'Check that the supplied file path exists. If not raise an error

            If Directory.Exists(Path.GetDirectoryName(FileName)) Then
                'Build & populate xml document
                Dim xDoc As New XmlDocument
                xDoc.AppendChild(xDoc.CreateXmlDeclaration("1.0", Nothing, Nothing))
                Dim xRoot As XmlElement = xDoc.CreateElement("mruList")

                For Each item As MruItem In _MruList
                    Dim xNode As XmlElement = xDoc.CreateElement("item")
                    Dim xAttr As XmlAttribute = xDoc.CreateAttribute("path")
                    Dim filePath As String = item.FilePath
                    If _storeRelativePaths Then
                        filePath = transformPath(filePath, True)
                    End If
                    xAttr.Value = filePath

                    'Add the attributes to the xNode and add the node
                    'to the document
                    xNode.Attributes.Append(xAttr)
                    xRoot.AppendChild(xNode)
                Next

                xDoc.AppendChild(xRoot)

                Try
                    xDoc.Save(FileName)
                Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    'Could not save the file
                    Dim ErrorEx As New MruException
                    ErrorEx.ErrorType = MruException.MruErrorType.NoSave
                    ErrorEx.innerException = ex.Message & If(ex.InnerException Is Nothing, "", vbCr & ex.InnerException.ToString)
                    ErrorEx.message = "Unable to save the MRU list to file"

                    RaiseEvent MruError(ErrorEx)
                End Try
            Else
                'File path doesn't exist - nowhere to save the file
                Dim ErrorEx As New MruException
                ErrorEx.ErrorType = MruException.MruErrorType.NonExistantDir
                ErrorEx.innerException = "Path: " & Path.GetDirectoryName(FileName)
                ErrorEx.message = "Path to file doesn't exist"

                RaiseEvent MruError(ErrorEx)
            End If
        End Sub

        Public Sub showFullList()
            'Display all the files in the form that can be seen in the menu
            _frm = New Form
            _listbox = New ListBox

            'set appearance of the details form
            With _frm
                .Height = 298
                .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                .MaximizeBox = False
                .MinimizeBox = False
                .Text = "Recently Opened"
                .StartPosition = FormStartPosition.CenterParent
                .Font = _owner.Font
                .ShowInTaskbar = False
                .ShowIcon = False
                .MinimumSize = New Point(298, 90)
                .MaximumSize = New Point(400, 200)
            End With

            'set the appearance of our custom listbox
            With _listbox
                .IntegralHeight = False
                .Height = 116
                .Width = 268
                .BorderStyle = BorderStyle.Fixed3D
                .Location = New Point(12, 12)
                .Font = _owner.Font
                .BackColor = Color.White
                .ScrollAlwaysVisible = True
                .Margin = New Padding(5)
            End With

            'Add them to the form as controls
            _frm.Controls.Add(_listbox)

            'Control the appearance of our tooltip
            With _tt
                .ToolTipTitle = "Full Path:"
                .UseAnimation = True
                .UseFading = True
            End With

            'Controls the appearance of the clear button
            With _btnClear
                .Text = "&Clear"
                .FlatStyle = FlatStyle.System
                .Top = _listbox.Bottom + 8
                .Left = 10
                .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            End With
            _frm.Controls.Add(_btnClear)

            'Control the appearance of the open button
            With _btnOpen
                .Text = "&Open"
                .FlatStyle = FlatStyle.System
                .Top = _listbox.Bottom + 8
                .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            End With
            _frm.Controls.Add(_btnOpen)

            'Create and populate the data table
            Dim mruTable As New DataTable
            mruTable.Columns.Add("Name")
            mruTable.Columns.Add("Path")

            Dim maxLength As Integer = 0 'Store the maxmimum width of the entries
            For Each item As MruItem In _MruList
                Dim index As Integer = _MruList.IndexOf(item) + 1
                Dim itemText As String = "[" & index.ToString("D2") & "] " & item.Name
                Dim measuredWidth As Integer
                Using g As Graphics = _frm.CreateGraphics
                    measuredWidth = g.MeasureString(itemText, _listbox.Font).Width
                End Using
                If measuredWidth > maxLength Then
                    maxLength = measuredWidth
                End If
                Dim dRow As DataRow = mruTable.NewRow()
                dRow("Name") = itemText
                dRow("Path") = item.FilePath
                mruTable.Rows.Add(dRow)
            Next

            'Populate our listbox
            _listbox.DataSource = mruTable
            _listbox.DisplayMember = "Name"
            _listbox.ValueMember = "Path"

            'Resize to fit longest entry: 20 pixels spare for the scroll bar
            _frm.Width = maxLength + _frm.Padding.Left + _frm.Padding.Right + 20

            'Move the buttons to the right spot
            _btnOpen.Left = _frm.Width - _btnOpen.Width - 18

            'setup the form size
            _frm.MinimumSize = New Size(_frm.Width, _frm.Height)

            _frm.ShowDialog(_owner)
            _frm.Controls.Remove(_btnClear)
            _frm.Controls.Remove(_btnOpen)
            _frm.Dispose()
        End Sub

        Private Function transformPath(ByVal filePath As String, Optional ByVal Relative As Boolean = True) As String
            'Gets an absolute or relative path. If absolute then transform
            'it to the relative filepath from the application's start directory
            'otherwise get the absolute path

            Dim returnVal As String = ""
            Dim applicationPath As String = My.Application.Info.DirectoryPath

            If Relative Then
                'Need to strip the two paths down to their common elements
                Dim parts() As String = filePath.Split("\"c)
                Dim refparts() As String = applicationPath.Split("\"c)

                If Not parts(0) = refparts(0) Then Return filePath 'Different drive so keep the absolute path

                Dim differenceIndex As Integer = 1
                For differenceIndex = 1 To Math.Min(parts.Length, refparts.Length) - 2
                    If Not parts(differenceIndex) = refparts(differenceIndex) Then
                        'Found difference
                        Exit For
                    End If
                Next

                'Count how many \..\ we need to get to same folder as applicationPath
                For i As Integer = 1 To refparts.Length - (differenceIndex + 1)
                    returnVal = returnVal & "..\"
                Next

                'Join up the rest of the difference
                returnVal = returnVal & String.Join("\", parts, differenceIndex, parts.Length - differenceIndex)

            Else
                'Not relative so do the absolute conversion
                If Path.IsPathRooted(filePath) Then Return filePath
                returnVal = Path.GetFullPath(Path.Combine(applicationPath, "..\" & filePath))
            End If

            Return returnVal
        End Function

        Private Function fileExists(ByVal filePath As String) As Boolean
            If Not _validate Then Return True
            Return File.Exists(filePath)
        End Function

        Private Function itemExists(ByVal filepath As String) As Integer
            itemExists = -1

            If _MruList.Count = 0 Then Return itemExists

            For i As Integer = 0 To _MruList.Count - 1
                Dim thisItem As MruItem = _MruList(i)
                If thisItem.FilePath = filepath Then
                    itemExists = i
                    Exit For
                End If
            Next

            Return itemExists
        End Function

        Private Sub buildMenu()
            'Build the visible menu items
            Dim item As New MruItem

            'Counter used to place the keys before the entry
            ' eg. 1 Recently opened filepath
            Dim counter As Integer = 1

            'Clean the menu
            _mru.MenuItems.Clear()

            'Add all the menu items
            For Each item In _MruList
                Dim e As New EventArgs
                Dim thisItem As MenuItem = _mru.MenuItems.Add(counter.ToString & " " & item.Name, AddressOf mruClick)
                thisItem.Tag = item.FilePath

                If _MruList.IndexOf(item) + 1 = MaxItems Then
                    'MaxItems shown so quit
                    Exit For
                End If

                counter += 1
            Next

            'Add the “More” item if required
            If _MruList.Count > MaxItems Then
                _mru.MenuItems.Add("More…", AddressOf showFullList)
            End If

            'Add the "Clear List" item if necessary
            If _MruList.Count > 0 And _showClear Then
                _mru.MenuItems.Add("-")
                Dim clearItem As MenuItem = _mru.MenuItems.Add(_showClearText, AddressOf Clear)
            End If

            'Disable the menu if there are no files in the list;enable otherwise
            _mru.Enabled = Not (_MruList.Count = 0)
        End Sub

        Private Sub openSelected()
            'Raise the click event on the selected item in the list, after closing the box
            _frm.Hide()
            _frm.Close()

            RaiseEvent mruItemClick(_listbox.SelectedValue)
        End Sub
#End Region

#Region " Events "

        Public Event mruItemClick(ByVal mruPath As String)
        Private Sub mruClick(ByVal sender As MenuItem, ByVal e As EventArgs)
            'Raise the event from the click on the menu item
            RaiseEvent mruItemClick(sender.Tag)

        End Sub

        Public Event MruError(ByVal ex As MruException)

        Private Sub mruListDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _listbox.DoubleClick
            'Hide the "more" form and raise click event
            _frm.Hide()
            _frm.Close()

            RaiseEvent mruItemClick(_listbox.SelectedValue)
        End Sub

        Private Sub mruListClick(ByVal sender As Object, ByVal e As EventArgs) Handles _listbox.SelectedIndexChanged
            'Show tool tip if the selected value is not the item name
            Dim strValue As String = _listbox.SelectedValue.ToString
            If strValue = "System.Data.DataRowView" Then
                Exit Sub ' Ignore this one as it's only a change because the items might have changed
            End If
            _tt.Show(strValue, _frm, -5, _frm.Height + 4, 2000)
        End Sub

        Private Sub _frm_KeyPressed(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _frm.KeyUp
            If e.KeyCode = Keys.Escape Then
                _frm.Close()
            End If
        End Sub

        Private Sub _listbox_KeyPressed(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _listbox.KeyUp
            If e.KeyCode = Keys.Escape Then
                _frm.Close()
            End If

            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
                openSelected()
            End If

        End Sub

        Private Sub _btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnClear.Click
            'Clear the MRU List
            Clear()
            _frm.Close()
        End Sub

        Private Sub _btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnOpen.Click
            openSelected()
        End Sub

#End Region

    End Class

End Namespace
