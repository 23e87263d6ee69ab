' Stands in for NetSpell.SpellChecker.Dictionary.WordDictionary: the dictionary a Spelling checks against,
' read as a Hunspell .dic/.aff pair through WeCantSpell.Hunspell.
Imports System.ComponentModel
Imports System.IO
Imports WeCantSpell.Hunspell
Namespace NetSpell.SpellChecker.Dictionary
    Public Class WordDictionary
        Inherits Component
        Private _list As WordList
        Private _loaded As String
        Public Property DictionaryFile As String = ""
        Public Property DictionaryFolder As String = ""
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        ' The named file with its .aff beside it, else Debian's en_US (package hunspell-en-us).
        Friend Function Words() As WordList
            Dim dic As String = Path.Combine(DictionaryFolder, DictionaryFile)
            If Not (File.Exists(dic) AndAlso File.Exists(Path.ChangeExtension(dic, ".aff"))) Then dic = "/usr/share/hunspell/en_US.dic"
            If _loaded <> dic Then
                _list = WordList.CreateFromFiles(dic, Path.ChangeExtension(dic, ".aff"))
                _loaded = dic
            End If
            Return _list
        End Function
    End Class
End Namespace
