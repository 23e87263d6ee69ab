Imports System.IO

''' <summary>
''' Funcs
''' - v1.0 - 25/01/15
''' </summary>
Public Class Funcs

  Public Class FileManipulation
    ''' <summary>
    ''' Opens a file
    ''' </summary>
    ''' <param name="txtDisplay"></param>
    Public Shared Sub OpenFileForAdding(ByVal txtDisplay As TextBox)
      Try
        'Create a new instance of the OpenFileDialog
        Dim custOpen As New OpenFileDialog
        With custOpen
          'Do not add a default extension 
          .DefaultExt = ""
          .Title = "Open"
          .Filter = "Text Documents (*.txt)|*.txt|All Files (*.*)|*.*"
          .Multiselect = False
          ' The reader below detects the encoding from a byte order mark. The whole file replaces
          ' the text box contents. If reading fails, the text box keeps its old text.
          Dim custSR As StreamReader
          'check to see if the user wants to open a file - if not exit
          If custOpen.ShowDialog = DialogResult.OK Then
            'if the user selects a file open it for reading
            custSR = New StreamReader(.FileName, True)
            'and add it to the text box control
            txtDisplay.Text = custSR.ReadToEnd
            'close the file
            custSR.Close()
          End If
        End With
      Catch ex As Exception
        'inform the user if anything goes wrong
        MsgBox("There was an error opening the selected file." & vbNewLine & "Is the file already open elsewhere?", MsgBoxStyle.Exclamation, "Operation failed")
      End Try
    End Sub
  End Class
  Public Class Editing

    ''' <summary>
    ''' This holds the 1-based position of the last match and is shared by all callers. It is 0
    ''' after a miss, and ReplaceAll resumes from it.
    ''' </summary>
    Public Shared targetPosition As Integer = 0

    ''' <summary>
    ''' StartPosition is 1-based, as InStr expects. On a match the text is selected and True is
    ''' returned. On a miss a message is shown and False is returned.
    ''' </summary>
    Public Shared Function FindText(ByVal StartPosition As Integer, _
      ByVal textToSearch As RichTextBox, ByVal textToFind As TextBox, _
      ByVal MatchCase As Boolean)

      Dim findLocation As Integer

      If MatchCase Then
        findLocation = InStr(StartPosition, textToSearch.Text, textToFind.Text, CompareMethod.Binary)
      Else
        ' Both strings are lowered so that a binary compare ignores case.
        findLocation = InStr(StartPosition, textToSearch.Text.ToLower, textToFind.Text.ToLower, CompareMethod.Binary)
        'case-insensitive comparison
      End If

      If findLocation > 0 Then
        targetPosition = findLocation
        ' InStr counts from 1, but SelectionStart counts from 0. A match at 5 selects from 4.
        textToSearch.SelectionStart = targetPosition - 1
        textToSearch.SelectionLength = Len(textToFind.Text)
        textToSearch.Focus()
        Return True
      Else
        MsgBox("Your searched text could not be found.", MsgBoxStyle.Information, "Find")
        targetPosition = Nothing
        Return False
      End If

    End Function

    Public Shared Sub ReplaceText(ByVal StartPosition As Integer, ByVal textToSearch As RichTextBox, ByVal textToFind As TextBox, ByVal MatchCase As Boolean, ByVal ReplacementText As TextBox)

      FindText(StartPosition, textToSearch, textToFind, MatchCase)
      ' This check ignores case in both modes, so it compares the current selection whether or not
      ' the find succeeded.
      If textToSearch.SelectedText.ToLower = textToFind.Text.ToLower Then
        textToSearch.SelectedText = ReplacementText.Text
      End If
    End Sub

    Public Shared Sub ReplaceAll(ByVal textToSearch As RichTextBox, ByVal textToFind As TextBox, ByVal matchCase As Boolean, ByVal ReplacementText As TextBox)
      Dim termFound As Boolean = True
      While termFound
        ' Searching starts just after the last match, for example at 11 after a match at 10. The
        ' loop ends at the first miss, which also shows the not-found message.
        termFound = FindText(targetPosition + 1, textToSearch, textToFind, matchCase)
        If String.Compare(textToSearch.SelectedText, textToFind.Text, Not matchCase) = 0 Then
          textToSearch.SelectedText = ReplacementText.Text
        Else

        End If
      End While
    End Sub
  End Class
End Class
