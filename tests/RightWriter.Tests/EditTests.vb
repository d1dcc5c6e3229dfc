Imports System.IO

''' <summary>The Edit menu and the Paste button: Paste, Copy, Select All and Find.</summary>
Public Class EditTests
    Inherits FormTest

    <Fact>
    Public Sub PasteTakesTheClipboardTextForTheEngine()
        Clipboard.SetText("The cat sat. It was seen.")
        ' Paste puts the clipboard text in the box and, as Analyze does, writes it to test.txt in
        ' the data folder.
        Form.PasteButton.PerformClick()
        Assert.StartsWith("The cat sat.", Form.TextToAnalyze)
        Assert.Equal(Form.TextToAnalyze, File.ReadAllText(DataPath & "\test.txt"))
    End Sub

    <Fact>
    Public Sub CopyAndSelectAllWorkOnTheText()
        Form.TextToAnalyzeRTB.Text = "One two three"
        ' Select(4, 3) covers characters 4 to 6 of "One two three", which is "two".
        Form.TextToAnalyzeRTB.Select(4, 3)
        Form.CopyToolStripMenuItem.PerformClick()
        Assert.Equal("two", Clipboard.GetText())
        Form.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal("One two three", Form.TextToAnalyzeRTB.SelectedText)
        ' The second text holds a line feed, so copying after Select All must return the box text
        ' with its line break included.
        Form.TextToAnalyzeRTB.Text = "First line here." & vbLf & "Second line."
        Form.SelectAllToolStripMenuItem.PerformClick()
        Form.CopyToolStripMenuItem.PerformClick()
        Assert.Equal(Form.TextToAnalyzeRTB.Text, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub FindSelectsTheNextMatchAndSaysWhenThereIsNone()
        Form.TextToAnalyzeRTB.Text = "a cat and a cat"
        ' The first three steps type "cat" into the find dialog and click OK; the fourth clicks OK
        ' on the message shown when no further match is found.
        Using answer As New DialogAnswerer("OK:cat", "OK:cat", "OK:cat", "OK")
            Form.FindOnToolStripMenuItem.PerformClick()
            ' In "a cat and a cat" the first "cat" starts at index 2 and the second at index 12.
            Assert.Equal(2, Form.TextToAnalyzeRTB.SelectionStart)
            Form.FindOnToolStripMenuItem.PerformClick()
            Assert.Equal(12, Form.TextToAnalyzeRTB.SelectionStart)
            Form.FindOnToolStripMenuItem.PerformClick()
            ' The third search finds nothing after index 12, so its message makes four dialogs in
            ' all, and the selection stays on the last match.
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
        ' "recieve" is the only misspelling, and the apostrophe, the comma and the line feed must
        ' come back unchanged.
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

''' <summary>Help: the manual and the about box.</summary>
Public Class HelpTests
    Inherits FormTest

    <Fact>
    Public Sub HelpOpensTheManualOrSaysWhatItNeeds()
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "RightWriter-Manual.pdf")))
        ' "No" is clicked on the one dialog that appears, and Single() fails if more than one
        ' dialog showed.
        Using answer As New DialogAnswerer("No")
            Form.ReadMeToolStripMenuItem.PerformClick()
            ' Mono's Process.Start on a document fails: the program's own message appears.
            Assert.Equal("Adobe Acrobat Reader required!", answer.Seen.Single()(0))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsInformation()
        Using answer As New DialogAnswerer("OK")
            Form.AboutToolStripMenuItem.PerformClick()
            ' Only the fixed start of the About title is checked, because the rest of the title
            ' varies.
            Assert.StartsWith("About RightWriter(Valid until:", answer.Seen.Single()(0))
        End Using
    End Sub
End Class

''' <summary>
''' Exit and the next start. Each start runs RightWriter.exe in a domain of its own, as a start from
''' its folder does: Mono's settings provider takes the defaults from the started program's config file.
''' </summary>
Public Class ExitTests

    <Fact>
    Public Sub ExitSavesTheSettingsForTheNextStartAndRemovesTheTemporaryFiles()
        Start(AddressOf ResizeAndExit)
        ' Exit in the first run must remove the whole Rw5-Tmp folder, which is the same folder the
        ' form tests use as their data path.
        Assert.False(Directory.Exists(Path.GetTempPath() & "Rw5-Tmp"))
        Dim nextStart As AppDomain = Start(AddressOf ReadAndExit)
        ' The 640 by 420 client size set in the first run must come back in the second run, which
        ' shows that Exit saved it.
        Assert.Equal(New Size(640, 420), nextStart.GetData("ClientSize"))
        ' Settings that were never changed keep their defaults.
        Assert.Equal(Color.Red, nextStart.GetData("StyleColor"))
        Assert.Equal("English:EN", nextStart.GetData("GrammarLanguage"))
    End Sub

    ''' <summary>Starts the program and runs work in its domain, which ends by closing the program.</summary>
    Private Shared Function Start(ByVal work As CrossAppDomainDelegate) As AppDomain
        ' The new domain uses the startup folder as its base directory, so the program finds its
        ' config file and its settings defaults as it does when started from that folder.
        Dim domain As AppDomain = AppDomain.CreateDomain("RightWriter", Nothing, Application.StartupPath, Nothing, False)
        ' ExecuteAssembly returns only when the program ends, so it runs on its own thread, and
        ' Join then waits for the Exit that the work triggers.
        Dim program As New Threading.Thread(Sub() domain.ExecuteAssembly(Path.Combine(Application.StartupPath, "RightWriter.exe")))
        program.Start()
        ' DoCallBack runs the work on the test thread inside the new domain, so the work must
        ' reach the form through Invoke.
        domain.DoCallBack(work)
        program.Join()
        Return domain
    End Function

    Private Shared Function MainForm() As RightWriterForm
        ' This polls every 100 ms until the program's thread has opened a form, with no time
        ' limit.
        Do While Application.OpenForms.Count = 0
            Threading.Thread.Sleep(100)
        Loop
        Return CType(Application.OpenForms(0), RightWriterForm)
    End Function

    Private Shared Sub ResizeAndExit()
        Dim form As RightWriterForm = MainForm()
        ' Invoke runs the lambda on the program's UI thread, which owns the form's controls.
        form.Invoke(Sub()
                        form.ClientSize = New Size(640, 420)
                        ' A text file is written before Exit, so there is a temporary file for
                        ' Exit to remove.
                        form.WriteTextFile("Some text.")
                        form.ExitToolStripMenuItem.PerformClick()
                    End Sub)
    End Sub

    Private Shared Sub ReadAndExit()
        Dim form As RightWriterForm = MainForm()
        form.Invoke(Sub()
                        ' SetData stores values in the program's domain, and the test reads them
                        ' back with GetData after Join.
                        AppDomain.CurrentDomain.SetData("ClientSize", form.ClientSize)
                        ' StyleColor is read from the settings object instead of the form, to
                        ' check that a setting that was never changed is still at its default
                        ' after the save.
                        AppDomain.CurrentDomain.SetData("StyleColor", RightWriter.My.MySettings.Default.StyleColor)
                        AppDomain.CurrentDomain.SetData("GrammarLanguage", form.GrammarLanguageText.Text)
                        form.ExitToolStripMenuItem.PerformClick()
                    End Sub)
    End Sub
End Class
