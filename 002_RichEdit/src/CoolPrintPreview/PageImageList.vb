Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles
Namespace CoolPrintPreview
''' <summary>
''' List of Images for use with Preview controls.
''' </summary>
Friend Class PageImageList : Inherits List(Of Image)
    ''' <summary>
    ''' Starts empty; all behaviour comes from List(Of Image).
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class
End Namespace
