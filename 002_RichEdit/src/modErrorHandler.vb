''' <summary>
''' Shows a message box for a severity level, picking the icon and the default caption from that
''' level; callers may supply their own caption and buttons, and default to an error with an OK
''' button.
''' </summary>
Module modErrorHandler
  Enum ErrorType
    tError
    tWarning
    tInformation
  End Enum

  Public Sub WriteError(ByVal msg As String, Optional ByVal ErrType As ErrorType = ErrorType.tError, Optional ByVal caption As String = Nothing, Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK)

    ' An ErrType value outside the three enum members matches no Case, so no message box is shown.
    Select Case ErrType
      Case ErrorType.tError
        If caption = Nothing Then caption = "Error"
        MessageBox.Show(msg, caption, buttons, MessageBoxIcon.Error)
      Case ErrorType.tWarning
        If caption = Nothing Then caption = "Warning"
        MessageBox.Show(msg, caption, buttons, MessageBoxIcon.Warning)
      Case ErrorType.tInformation
        If caption = Nothing Then caption = "Information"
        MessageBox.Show(msg, caption, buttons, MessageBoxIcon.Information)
    End Select

  End Sub
End Module
