Imports System.IO

''' <summary>The Edit menu and the Paste button: Paste, Copy, Select All and Find.</summary>
Public Class EditTests
    Inherits FormTest

    <Fact>
    Public Sub PasteTakesTheClipboardTextForTheEngine()
        Clipboard.SetText("The cat sat. It was seen.")
        Form.PasteButton.PerformClick()
        Assert.StartsWith("The cat sat.", Form.TextToAnalyze)
        Assert.Equal(Form.TextToAnalyze, File.ReadAllText(DataPath & "\test.txt"))
    End Sub

    <Fact>
    Public Sub CopyAndSelectAllWorkOnTheText()
        Form.TextToAnalyzeRTB.Text = "One two three"
        Form.TextToAnalyzeRTB.Select(4, 3)
        Form.CopyToolStripMenuItem.PerformClick()
        Assert.Equal("two", Clipboard.GetText())
        Form.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal("One two three", Form.TextToAnalyzeRTB.SelectedText)
    End Sub

    <Fact>
    Public Sub FindSelectsTheNextMatchAndSaysWhenThereIsNone()
        Form.TextToAnalyzeRTB.Text = "a cat and a cat"
        Using answer As New DialogAnswerer("OK:cat", "OK:cat", "OK:cat", "OK")
            Form.FindOnToolStripMenuItem.PerformClick()
            Assert.Equal(2, Form.TextToAnalyzeRTB.SelectionStart)
            Form.FindOnToolStripMenuItem.PerformClick()
            Assert.Equal(12, Form.TextToAnalyzeRTB.SelectionStart)
            Form.FindOnToolStripMenuItem.PerformClick()
            Assert.Equal(4, answer.Seen.Count)
        End Using
        Assert.Equal(12, Form.TextToAnalyzeRTB.SelectionStart)
    End Sub
End Class

''' <summary>The Spell Check button and the MS Word button.</summary>
Public Class SpellingTests
    Inherits FormTest

    <Fact>
    Public Sub SpellCheckCorrectsMisspelledWordsAndKeepsTheRest()
        Form.TextToAnalyzeRTB.Text = "Sam's dog will recieve it," & vbLf & "well."
        Form.SpellCheckButton.PerformClick()
        Assert.Equal("Sam's dog will receive it," & vbLf & "well.", Form.TextToAnalyze)
    End Sub

    <Fact>
    Public Sub TheWordCheckGivesTheTextBack()
        Form.TextToAnalyzeRTB.Text = "A text for Word."
        Form.RunMSWordButton.PerformClick()
        Assert.Equal("A text for Word.", Form.TextToAnalyze)
    End Sub
End Class

''' <summary>Help and closing: the manual, the about box, and what Exit saves and removes.</summary>
Public Class HelpAndExitTests
    Inherits FormTest

    <Fact>
    Public Sub HelpOpensTheManualOrSaysWhatItNeeds()
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "RightWriter-Manual.pdf")))
        Using answer As New DialogAnswerer("No")
            Form.ReadMeToolStripMenuItem.PerformClick()
            ' This machine has no PDF viewer: the program's own message appears.
            Assert.Equal("Adobe Acrobat Reader required!", answer.Seen.Single()(0))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsInformation()
        Using answer As New DialogAnswerer("OK")
            Form.AboutToolStripMenuItem.PerformClick()
            Assert.StartsWith("About RightWriter(Valid until:", answer.Seen.Single()(0))
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesTheSizeForTheNextStartAndRemovesTheTemporaryFiles()
        Form.ClientSize = New Size(640, 420)
        Form.WriteTextFile("Some text.")
        Form.ExitToolStripMenuItem.PerformClick()
        Assert.False(Directory.Exists(DataPath))
        Using nextStart As New RightWriterForm
            Assert.Equal(New Size(640, 420), nextStart.ClientSize)
        End Using
    End Sub
End Class
