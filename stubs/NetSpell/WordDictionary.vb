' Stand-in for NetSpell's WordDictionary component: reads Debian's Hunspell en_US dictionary from
' DictionaryFolder through WeCantSpell.Hunspell; words listed in UserFile there count as correct.
Imports WeCantSpell.Hunspell

Namespace NetSpell.SpellChecker.Dictionary

    Public Class WordDictionary
        Inherits Component

        Private words As WordList
        Private userWords As HashSet(Of String)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DictionaryFolder As String = String.Empty
        Public Property UserFile As String = String.Empty

        Private Sub Initialize()
            If words IsNot Nothing Then Return
            Dim dic As String = Path.Combine(DictionaryFolder, "en_US.dic")
            words = WordList.CreateFromFiles(dic, Path.ChangeExtension(dic, ".aff"))
            Dim user As String = Path.Combine(DictionaryFolder, UserFile)
            userWords = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            If UserFile <> String.Empty AndAlso File.Exists(user) Then userWords.UnionWith(File.ReadAllLines(user))
        End Sub

        Public Function Contains(ByVal word As String) As Boolean
            Initialize()
            Return userWords.Contains(word) OrElse words.Check(word)
        End Function

        ''' <summary>The first suggestion for a misspelled word, or Nothing when there is none.</summary>
        Public Function FirstSuggestion(ByVal word As String) As String
            Initialize()
            Return words.Suggest(word).FirstOrDefault()
        End Function

    End Class

End Namespace
