' Stand-in for NetSpell's spell-checking component (NetSpell.SpellChecker), which cannot be had
' here: only the members RightWriterForm calls. The spelling itself is done by
' WeCantSpell.Hunspell through WordDictionary.
Imports System.Text.RegularExpressions
Imports NetSpell.SpellChecker.Dictionary

Namespace NetSpell.SpellChecker

    Public Class Spelling
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Dictionary As WordDictionary

        ''' <summary>The text to check; SpellCheck leaves the corrected text here.</summary>
        Public Property Text As String = String.Empty

        ''' <summary>
        ''' Replaces each misspelled word by the dictionary's first suggestion and keeps a word
        ''' that has none. Everything between the words stays as it was.
        ''' </summary>
        Public Sub SpellCheck()
            Text = Regex.Replace(Text, "[A-Za-z]+('[A-Za-z]+)?",
                Function(m As Match)
                    If Dictionary.Contains(m.Value) Then Return m.Value
                    Dim suggestion As String = Dictionary.FirstSuggestion(m.Value)
                    Return If(suggestion, m.Value)
                End Function)
        End Sub

    End Class

End Namespace
