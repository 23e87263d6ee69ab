Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles
Imports System.Xml
Namespace BrariLio
''' <summary> 
''' A MRU (Most recently used) class for inclusion in .NET applications. It
''' manages a list of recent files in a menu and stores it in an XML file.
''' </summary> 
Public Class MRUMenu

   Private Structure MruItem
      Public Property FilePath() As String
      Public ReadOnly Property Name() As String
         Get
            ' With the default Width of 35, up to 31 trailing characters are kept. A 50-character
            ' path becomes its first 3 characters, then "...", then its last 31, for 37 in all.
            Dim MruWidth As Integer = 3
            Dim StringLengthMax As Integer = Width - MruWidth - 1
            Dim result As String = FilePath
            If (FilePath.Length - StringLengthMax > 0) Then result = FilePath.Substring(0, MruWidth) + "..." + FilePath.Substring(FilePath.Length - StringLengthMax)
            Return result
         End Get
      End Property
   End Structure
   ''' <summary> 
   ''' Error object returned to the class owner. 
   ''' </summary> 
   Public Structure MruException
      Public Property ErrorType() As MruErrorType
      Public innerException As String
      Public message As String
      Public Enum MruErrorType
         FileNotFound = 1
         FileWontOpen = 2
         NoSave = 3
         NonExistantDir = 4
      End Enum
   End Structure
   ''' <summary> 
   ''' Handle errors in class and pass to app. 
   ''' </summary> 
   ''' <param name="ex">any mru error</param> 
   Public Delegate Sub MruErrorEventHandler(ByVal ex As MruException)

   Private _MruList As New List(Of MruItem)
   Dim WithEvents _menuItem As MenuItem
   Private _mru As MenuItem
   ''' <summary>
   ''' Shared, so every MRUMenu instance truncates names to the same width.
   ''' </summary>
   Private Shared _width As Integer
   Private _FileName As String
   Private _MaxItems As Integer
   Private _showClear As Boolean = True
   'by default mru clear is on
   Private _showClearText As String = "Clear Recent Items"
   Private _validate As Boolean = True
   Private _storeRelativePaths As Boolean = False
   'store full paths
   Private _owner As Form

   Private WithEvents _frm As New Form
   Private WithEvents _listbox As New ListBox
   Private _tt As New ToolTip
   Private WithEvents _btnClear As New Button
   Private WithEvents _btnOpen As New Button

   ''' <summary> 
   ''' Get-set width of menu 
   ''' </summary> 
   ''' <value>default is 35</value> 
   Public Shared Property Width() As Integer
      Get
         ' A stored 0 reads as 35, so setting Width to 0 restores the default.
         If _width = 0 Then
            _width = 35
         End If
         Return _width
      End Get
      Set(ByVal value As Integer)
         _width = value
      End Set
   End Property
   ''' <summary>
   ''' MRU Config file
   ''' </summary>
   Public Property FileName() As String
      Get
         Dim result As String = _FileName
         ' A path that is Nothing or empty falls back to the XML file in the program folder.
         If result Is Nothing Or result = "" Then result = IO.Path.Combine(My.Application.Info.DirectoryPath, "RichEditRecentDocs.xml")
         Return result
      End Get
      Set(ByVal value As String)
         _FileName = value
      End Set
   End Property
   ''' <summary> 
   ''' Get-Set MaxItems to display in mru; default is 10 
   ''' </summary> 
   ''' <value></value> 
   ''' <returns></returns> 
   Public Property MaxItems() As Integer
      Get
         ' 0 reads as 10, so setting 0 restores the default.
         If _MaxItems = 0 Then
            _MaxItems = 10
         End If
         Return _MaxItems
      End Get
      Set(ByVal value As Integer)
         _MaxItems = value
         ' Rebuilds at once so the menu shows the new limit.
         buildMenu()
      End Set
   End Property
   ''' <summary> 
   ''' set clear button for mru: true,false and more button text default is true 
   ''' </summary> 
   ''' <param name="title">optional label for clear button default is Clear Recent Items</param> 
   Public Property ShowClearRecent(Optional ByVal title As String = "Clear Recent Items") As Boolean
      Get
         ' The title argument is ignored when reading.
         Return _showClear
      End Get
      Set(ByVal value As Boolean)
         _showClear = value
         ' A set without a title resets the label to the default text. The menu only shows it at
         ' the next rebuild.
         _showClearText = title
      End Set
   End Property
   ''' <summary> 
   ''' Get-set a boolean that says whether or not items loaded from the file are
   ''' checked for existence; default is true. 
   ''' </summary> 
   ''' <value></value> 
   ''' <returns></returns> 
   Public Property Validate() As Boolean
      Get
         Return _validate
      End Get
      Set(ByVal value As Boolean)
         _validate = value
      End Set
   End Property
   Public Property StoreRelativePaths() As Boolean
      Get
         Return _storeRelativePaths
      End Get
      Set(ByVal value As Boolean)
         _storeRelativePaths = value
      End Set
   End Property
   ''' <summary> 
   ''' Instantiate the class, attaching a MenuItem object to it. This works best if you 
   ''' have the menu item preconfigured with &File/&Recent Files or whatever. 
   ''' </summary> 
   ''' <param name="RecentMenu">Menu item container to house the list.</param> 
   Public Sub New(ByVal RecentMenu As MenuItem, ByVal owner As Form)
      _MruList.Clear()
      _mru = RecentMenu
      _owner = owner
      ' Starts the menu empty and disabled until items are added or loaded.
      buildMenu()
   End Sub
   ''' <summary> 
   ''' Add item to class' internal list. It goes on top, and an existing entry 
   ''' for the same file is removed. 
   ''' </summary> 
   ''' <param name="filePath">a full path to a file</param> 
   Public Sub AddItem(ByVal filePath As String)
      Dim index As Integer
      index = itemExists(filePath)
      'remove if it already exists, and then add it
      If index >= 0 Then
         ' Matching is exact and case-sensitive, so the same file spelled differently gets a
         ' second entry.
         _MruList.RemoveAt(index)
      End If
      'build new MruItem object to work with
      Dim newitem As New MruItem
      newitem.FilePath = filePath
      ' The list is never trimmed here. buildMenu shows only MaxItems entries, and the rest stay
      ' reachable through "More...".
      _MruList.Insert(0, newitem)
      buildMenu()
   End Sub
   ''' <summary> 
   ''' Load the mru listFrom xml file 
   ''' </summary> 
   Public Sub Load()
      If System.IO.File.Exists(FileName) Then
         Dim doc As New XmlDocument()
         Try
            doc.Load(FileName)
            Dim node As XmlNode, s As String
            ' Entries are appended after any already in the list, keeping file order. Only
            ' malformed XML is reported through MruError; any other exception goes to the caller.
            For Each node In doc.GetElementsByTagName("files").Item(0).ChildNodes
               ' get the full path
               s = node.Attributes("path").Value
               ' transform if relative path
               If Me._storeRelativePaths Then s = transformPath(s, False)
               ' check for existence
               If fileExists(s) Then
                  Dim Mru As New MruItem
                  Mru.FilePath = s
                  ' With Validate off, every stored path is kept whether or not the file exists.
                  _MruList.Add(Mru)
               End If
            Next
            buildMenu()
         Catch ex As XmlException
            Dim e As New MruException
            e.ErrorType = MruException.MruErrorType.FileWontOpen
            e.innerException = ex.Message
            e.message = "MRU File corrupted. It cant be opened"
            RaiseEvent MruError(e)
         End Try
      Else
         Dim e As New MruException
         e.ErrorType = MruException.MruErrorType.FileNotFound
         e.innerException = "Mru List file path: " & FileName
         e.message = "Mru File not found, or file error."
         RaiseEvent MruError(e)
      End If
   End Sub
   ''' <summary> 
   ''' Clear mru list 
   ''' </summary> 
   Public Sub Clear()
      ' The list changes only when the user answers Yes.
      Select Case MsgBox("Clear Recent List!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Clear list")
         Case MsgBoxResult.Yes
            _MruList.Clear()
            buildMenu()
      End Select
   End Sub
   ''' <summary> 
   ''' Save mru list to the file in FileName.
   ''' The folder of that file must exist.
   ''' </summary> 
   Public Sub Save()
      ' Save never creates the folder; a missing one is reported as NonExistantDir.
      If System.IO.Directory.Exists(IO.Path.GetDirectoryName(FileName)) Then
         Dim xmlDoc As New XmlDocument
         xmlDoc.AppendChild(xmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing))
         Dim rootElement As XmlElement = xmlDoc.CreateElement("files")
         ' Written in list order, most recent first, so Load restores the same order.
         For Each x As MruItem In _MruList
            Dim el As XmlElement = xmlDoc.CreateElement("file")
            Dim pathAttr As XmlAttribute = xmlDoc.CreateAttribute("path")
            Dim path As String = x.FilePath
            If Me._storeRelativePaths Then path = transformPath(path, True)
            pathAttr.Value = path
            el.Attributes.Append(pathAttr)
            rootElement.AppendChild(el)
         Next
         xmlDoc.AppendChild(rootElement)
         Try
            xmlDoc.Save(FileName)
         Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Dim err As New MruException
            err.ErrorType = MruException.MruErrorType.NoSave
            err.innerException = ex.Message & If(ex.InnerException Is Nothing, "", " // " + ex.InnerException.ToString)
            err.message = " MRU File not saved. Can't save to that location."
            RaiseEvent MruError(err)
         End Try
      Else
         Dim err As New MruException
         err.ErrorType = MruException.MruErrorType.NonExistantDir
         err.innerException = "Mru List file path: " & IO.Path.GetDirectoryName(FileName)
         err.message = "MRU Folder not found or does not exist."
         RaiseEvent MruError(err)
      End If
   End Sub
#Region "Form to display full list"
   ''' <summary> 
   ''' more items dialog 
   ''' </summary> 
   ''' <remarks></remarks> 
   Public Sub showFullList()
      'create the objects for the list of mru items
      _frm.Controls.Remove(_btnClear)
      _frm.Controls.Remove(_btnOpen)
      _frm.Dispose()
      _listbox.Dispose()
      _frm = New Form
      ' Assigning to the WithEvents fields moves the Handles wiring to the new instances. The two
      ' buttons are reused and moved onto each new form.
      _listbox = New ListBox
      'define mru window
      _frm.Height = 298
      _frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
      _frm.MaximizeBox = False
      _frm.MinimizeBox = False
      _frm.Text = "Full List"
      _frm.StartPosition = FormStartPosition.CenterParent
      _frm.Font = _owner.Font
      _frm.ShowInTaskbar = False
      _frm.ShowIcon = False
      _frm.MinimumSize = New Point(298, 90)
      _frm.MaximumSize = New Point(400, 200)
      'mru list box
      _listbox.IntegralHeight = False
      _listbox.Height = 116
      _listbox.Width = 268
      _listbox.BorderStyle = BorderStyle.Fixed3D
      _listbox.Location = New Point(12, 12)
      _listbox.Font = _owner.Font
      _listbox.BackColor = Drawing.Color.White
      _listbox.ScrollAlwaysVisible = True
      _listbox.Margin = New Padding(5)

      _frm.Controls.Add(_listbox)

      'tooltip
      _tt.ToolTipTitle = "Full Path"
      _tt.UseAnimation = True
      _tt.UseFading = True

      'clear recent button
      _btnClear.Text = "Clear Recent"
      _btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
      ' 8 px below the list box: 12 + 116 + 8 = 136.
      _btnClear.Top = _listbox.Bottom + 8
      _btnClear.Left = 10
      _btnClear.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
      _frm.Controls.Add(_btnClear)
      'open button
      _btnOpen.Text = "Open"
      _btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
      _btnOpen.Top = _listbox.Bottom + 8
      _btnOpen.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
      _frm.Controls.Add(_btnOpen)

      'data table for the listbox
      Dim dt As New DataTable
      dt.Columns.Add("Name")
      dt.Columns.Add("Path")
      Dim maxWidth As Integer = 0
      'initialize max-width to 0

      'rebuild the list 
      For Each x As MruItem In _MruList
         'file path label
         Dim numb As Integer = _MruList.IndexOf(x) + 1
         ' Numbering starts at 1, matching the menu labels.
         Dim text As String = String.Concat(numb.ToString("#"), " ", x.Name)
         ' Each label is measured so the form can be widened to the longest one.
         Dim newWidth As Integer
         Using g As Drawing.Graphics = _frm.CreateGraphics()
            newWidth = CInt(g.MeasureString(text, _listbox.Font).Width)
         End Using
         If newWidth > maxWidth Then
            maxWidth = newWidth
         End If
         Dim r As DataRow = dt.NewRow
         r("Name") = text
         r("Path") = x.FilePath
         dt.Rows.Add(r)
      Next

      ' SelectedValue then yields the Path column, which the tooltip and openSelected rely on.
      _listbox.DataSource = dt
      _listbox.DisplayMember = ("Name")
      _listbox.ValueMember = "Path"

      'adjust the form width
      _frm.Width = CInt(maxWidth + _frm.Padding.Left + _frm.Padding.Right + 20)
      ' Keeps the Open button 18 px in from the right edge of the form.
      _btnOpen.Left = _frm.Width - _btnOpen.Width - 18
      Dim minimumFormSize As New Size(_frm.Width, _frm.Height)
      ' The user can't shrink the dialog below the width that fits the labels.
      _frm.MinimumSize = minimumFormSize
      ' Modal, so the call returns only after the dialog closes.
      _frm.ShowDialog(_owner)
   End Sub
   ''' <summary> 
   ''' Transform path to absolute (relative=false) or relative (relative=true) 
   ''' </summary> 
   ''' <param name="filePath">full or relative path</param> 
   ''' <param name="relative">relative?</param> 
   ''' <returns></returns> 
   Private Function transformPath(ByVal filePath As String, Optional ByVal Relative As Boolean = True) As String
      Dim result As String = ""
      Dim startPath As String = My.Application.Info.DirectoryPath
      If Relative Then
         ' check that the file path is on the same drive as the start path. if it's not, a relative path is impossible
         Dim filePathArray As String() = filePath.Split("\")
         Dim startPathArray As String() = startPath.Split("\")
         'first directory:
         If filePathArray(0) <> startPathArray(0) Then 'different drives, no relative path
            Return filePath
         End If
         'find first difference in startPath & filepath
         Dim i As Integer
         For i = 1 To Math.Min(filePathArray.Length, startPathArray.Length) - 1
            If filePathArray(i) <> startPathArray(i) Then
               Exit For
            End If
         Next
         'prepend appropriate number of ..\ to relative path
         For n As Integer = 1 To (startPathArray.Length - i)
            result += "..\"
         Next
         result += String.Join("\", filePathArray, i, filePathArray.Length - i)
      Else
         ' The stored relative path is joined to the program folder, and GetFullPath collapses any
         ' "..\" segments.
         result = IO.Path.GetFullPath(IO.Path.Combine(startPath, filePath))
      End If
      Return result
   End Function
#End Region
#Region "Private helper functions"
   Private Function fileExists(ByVal filePath As String) As Boolean
      If Not _validate Then
         Return True
      Else
         Return System.IO.File.Exists(filePath)
      End If
   End Function
   ''' <summary> 
   ''' check if the item exists in the current list; returns integer for index; else -1 
   ''' </summary> 
   ''' <param name="filepath">The file to check.</param> 
   ''' <returns>the index where the item is in the list, if it exists. -1 if not.</returns> 
   Private Function itemExists(ByVal filepath As String) As Integer
      Dim result As Integer = -1
      If _MruList.Count = 0 Then
         Return result
      End If
      For x As Integer = 0 To _MruList.Count - 1
         Dim mru As MruItem = _MruList(x)
         ' Exact, case-sensitive comparison; the first match wins.
         If mru.FilePath = filepath Then
            result = x
            Exit For
         End If
      Next
      Return result
   End Function
   ''' <summary> 
   ''' build the files menu 
   ''' </summary> 
   Private Sub buildMenu()
      Dim t As New MruItem
      Dim count As Integer = 1

      ' The menu is rebuilt from scratch on every change to the list.
      _mru.MenuItems.Clear()

      For Each t In _MruList
         Dim e As New EventArgs
         ' The label shows the shortened Name, while the Tag keeps the full path for mruClick.
         ' Relaxed delegate conversion lets these handlers declare a MenuItem sender or no
         ' parameters.
         Dim m As MenuItem = _mru.MenuItems.Add(count.ToString & " " & t.Name, AddressOf mruClick)
         m.Tag = t.FilePath
         ' Stops once MaxItems entries have been added.
         If (_MruList.IndexOf(t) + 1) = MaxItems Then
            Exit For
         Else
            count += 1
         End If
      Next

      ' Add more menu if there are more items.
      If _MruList.Count > MaxItems Then _
       _mru.MenuItems.Add("More...", AddressOf showFullList)

      ' Add clear menu if needed.
      If _MruList.Count > 0 And _showClear Then
         ' A "-" item is drawn as a separator line.
         _mru.MenuItems.Add("-")
         Dim m As MenuItem = _mru.MenuItems.Add(_showClearText, AddressOf Clear)
      End If
      'enable if there are items in the list
      _mru.Enabled = (_MruList.Count <> 0)
   End Sub
   Private Sub openSelected()
      _frm.Hide()
      ' The dialog closes before the event is raised, so it is gone when the owner opens the file.
      _frm.Close()
      RaiseEvent mruItemClick(CStr(_listbox.SelectedValue))
   End Sub

#End Region
#Region "Events"
   ''' <summary> 
   ''' Handle a click on the open mru file 
   ''' </summary> 
   ''' <param name="mruPath">a file in the mru list</param> 
   Public Event mruItemClick(ByVal mruPath As String)
   ''' <summary> 
   ''' handle a click in the menu 
   ''' </summary> 
   ''' <param name="sender"></param> 
   ''' <param name="e"></param> 
   Private Sub mruClick(ByVal sender As MenuItem, ByVal e As EventArgs)
      'file path is stored in tag
      RaiseEvent mruItemClick(CStr(sender.Tag))
   End Sub
   ''' <summary> 
   ''' handle errors in the class 
   ''' </summary> 
   Public Event MruError As MruErrorEventHandler
   ''' <summary> 
   ''' double click in the mru list box - open the item 
   ''' </summary> 
   ''' <param name="sender"></param> 
   ''' <param name="e"></param> 
   Private Sub mruListDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _listbox.DoubleClick
      _frm.Hide()
      _frm.Close()
      RaiseEvent mruItemClick(CStr(_listbox.SelectedValue))
   End Sub
   Private Sub mruListClick(ByVal sender As Object, ByVal e As EventArgs) Handles _listbox.SelectedIndexChanged
      Dim s As String = _listbox.SelectedValue.ToString
      If s <> ":) Userdefined is stress 2X more fun on QT 6.3" Then
         ' The full path shows for 2000 ms just below the dialog, 4 px past its height.
         _tt.Show(s, _frm, -5, _frm.Height + 4, 2000)
      End If
   End Sub
   ''' <summary> 
   ''' escape key closes the list 
   ''' </summary> 
   ''' <param name="sender"></param> 
   ''' <param name="e"></param> 
   Private Sub _frm_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _frm.KeyUp
      If e.KeyCode = Keys.Escape Then
         ' KeyPreview is off, so the form only sees keys when no child has focus. The list box
         ' handles Escape as well.
         _frm.Close()
      End If
   End Sub
   Private Sub _listbox_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _listbox.KeyUp
      If e.KeyCode = Keys.Escape Then
         _frm.Close()
      End If
      ' Enter and Return are the same key code, so either test matches.
      If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
         openSelected()
      End If
   End Sub
   ''' <summary> 
   ''' click on clear button 
   ''' </summary> 
   ''' <param name="sender"></param> 
   ''' <param name="e"></param> 
   Private Sub _btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnClear.Click
      Clear()
      ' Closes the dialog whatever the answer to the clear prompt.
      _frm.Close()
   End Sub
   Private Sub _btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnOpen.Click
      openSelected()
   End Sub
#End Region

End Class
End Namespace
