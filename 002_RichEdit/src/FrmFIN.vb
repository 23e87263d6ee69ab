''' <summary>
''' Never shown: its default instance holds the current document's values. TextBox1 is the full
''' path, TextBox2 its folder, TextBox3 the find text, toolbar layout or signature last put there,
''' and Label1 the file's last write time.
''' </summary>
Public Class FrmFIN
End Class
