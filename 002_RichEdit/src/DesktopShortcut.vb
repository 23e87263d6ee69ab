Imports System.IO


Module DesktopShortcut

  ''' <summary> 
  ''' Checks if there is an 
  ''' existing shortcut on the desktop 
  ''' and asks if one should be created 
  ''' if not 
  ''' </summary> 
  Public Sub CheckShortcut()
    ' The shortcut is found by name only: a file named after the product, with .lnk, on the
    ' desktop. A shortcut with another name is not counted.
    If Not File.Exists((My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & Application.ProductName & ".lnk")) Then
      If MessageBox.Show(("Looks like you don't have a " & Application.ProductName & " shortcut on your desktop." & vbCrLf & vbCrLf & "Would you like one put on?"), "Create New Shortcut", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
        Call CreateShortcut()
      Else : End If
    Else
      MessageBox.Show("Hey there, looks like you already have a shortcut to " & Application.ProductName & "." & vbNewLine & "No need to make a new one!", "Already had it", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub


  ''' <summary> 
  ''' Creates a desktop shortcut  
  ''' to this application 
  ''' </summary> 
  Public Sub CreateShortcut()
    Try
      ' WScript.Shell is created late-bound through COM, so its members are resolved only at run
      ' time.
      Dim WshShell : WshShell = CreateObject("WScript.Shell")
      Dim MyShortcut : MyShortcut = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & Application.ProductName & ".lnk")
      ' The target assumes the executable is named after the product and sits in the startup
      ' folder.
      MyShortcut.TargetPath = (Application.StartupPath & "\" & Application.ProductName & ".exe")
      ' A value of 1 opens the program in a normal window.
      MyShortcut.WindowStyle = 1
      MyShortcut.Save()
    Catch ex As Exception
      ' Any failure, including creating the COM object, is shown as a message and not raised.
      MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub
End Module
