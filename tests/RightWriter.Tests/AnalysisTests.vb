Imports System.IO

''' <summary>Analyze, the summary link, Stop, Clear and Open Text File, run as the user runs them.</summary>
Public Class AnalysisTests
    Inherits FormTest

    Private Const Sample As String = "The report was written by the committee. We read the the whole thing in order to learn. " &
        "When the engineers who had been working on the new bridge for many long months finally met the city council " &
        "they explained every single step of the plan slowly and carefully to everyone who was present there that day."

    <Fact>
    Public Sub AnalyzeMarksTheFlaggedWordsAndWritesTheSummary()
        ' The checks below read both browsers directly after Analyze returns, so they rely on the
        ' click finishing the report and the summary before control comes back.
        Analyze(Sample)
        Dim report As String = Form.RightWriteBrowser.DocumentText
        ' The pattern [^>]* leaves the span's attributes open, so only the marked words are pinned
        ' and not the ids or styles the form generates.
        Assert.Matches("<SPAN[^>]*>was written</SPAN>", report)
        Assert.Matches("<SPAN[^>]*>the the</SPAN>", report)
        Assert.Matches("<SPAN[^>]*>in order to</SPAN>", report)
        Assert.Contains("* Style: PASSIVE VOICE: was written *", report)
        Assert.Contains("* Usage: Wordy phrase: in order to *", report)
        Assert.Contains("LONG SENTENCE", report)
        Assert.Contains("href=""#ShowSummary""", report)
        ' Info text is hidden with the CSS form DISPLAY:none, and the next check makes sure the
        ' attribute form DISPLAY=none never appears anywhere in the report.
        Assert.Matches("<SPAN id=""span\d+"" style=""[^""]*;DISPLAY:none"">A form of", report)
        Assert.DoesNotContain("DISPLAY=none", report)
        Dim summary As String = Form.ResultsBrowser.DocumentText
        ' Each summary index is a colored paragraph, so these two checks pin both the heading text
        ' and the color each index gets.
        Assert.Contains("<p style=""color: Teal"">Flesch-Kincaid Grade Level (FK):", summary)
        Assert.Contains("<p style=""color: OrangeRed"">Fog Index (FOG):", summary)
        ' Analyze also writes the text to test.txt in the temporary data folder, and that file
        ' must hold exactly the text that was analyzed.
        Assert.Equal(Form.TextToAnalyze, File.ReadAllText(DataPath & "\test.txt"))
        ' And (not AndAlso) evaluates both sides, so this passes only when the form is idle again,
        ' with Analyze enabled and Stop disabled.
        Assert.True(Form.AnalyzeButton.Enabled And Not Form.StopButton.Enabled)
    End Sub

    <Fact>
    Public Sub TheSummaryLinkOpensTheSummaryPageAndKeepsTheReport()
        Analyze(Sample)
        Dim report As String = Form.RightWriteBrowser.DocumentText
        ' Navigating to the report file with the #ShowSummary anchor acts as a click on the
        ' summary link, and the form must then switch to the summary tab.
        Form.RightWriteBrowser.Navigate(DataPath & "\test.htm#ShowSummary")
        Assert.Same(Form.SummaryPage, Form.ReportTabControl.SelectedTab)
        ' The report document must be unchanged, so following the link must not replace what the
        ' report browser shows.
        Assert.Equal(report, Form.RightWriteBrowser.DocumentText)
    End Sub

    <Fact>
    Public Sub StopCancelsTheReportBeingBuilt()
        ' A 1 ms timer ticks at the first message pump once Analyze is running and clicks Stop
        ' while the report is being built; it stops itself first, so it clicks only once.
        Dim presser As New Timer With {.Interval = 1}
        AddHandler presser.Tick, Sub()
                                     presser.Stop()
                                     Form.StopButton.PerformClick()
                                 End Sub
        presser.Start()
        Analyze(Sample)
        Assert.DoesNotContain("was written</SPAN>", Form.RightWriteBrowser.DocumentText)
        Assert.DoesNotContain("(FK)", Form.ResultsBrowser.DocumentText)
        Assert.True(Form.AnalyzeButton.Enabled And Not Form.StopButton.Enabled)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheTextAndThePages()
        Analyze(Sample)
        Form.ClearButton.PerformClick()
        ' After Clear, both browsers must show this page, read here from the startup folder.
        Dim blank As String = File.ReadAllText(Path.Combine(Application.StartupPath, "SharewareVersoionShow.htm"))
        Assert.Equal(String.Empty, Form.TextToAnalyze)
        Assert.Equal(blank, Form.RightWriteBrowser.DocumentText)
        Assert.Equal(blank, Form.ResultsBrowser.DocumentText)
        Assert.Same(Form.InputPage, Form.ReportTabControl.SelectedTab)
    End Sub

    <Fact>
    Public Sub OpenTextFileCutsALongTextAndAnalyzesIt()
        Dim textFile As String = Path.Combine(Path.GetTempPath(), "rw-long.txt")
        ' The file holds the sample, two line feeds and 2500 x characters; the text is cut, its
        ' start is kept and a notice is added to it.
        File.WriteAllText(textFile, Sample & vbLf & vbLf & New String("x"c, 2500))
        ' The answerer types the path into the open dialog and clicks Open; disposing it at End
        ' Using stops its timer, so it cannot answer dialogs in later tests.
        Using answer As New DialogAnswerer("Open:" & textFile)
            Form.OpenTextFileToolStripMenuItem.PerformClick()
        End Using
        Assert.StartsWith("The report was written", Form.TextToAnalyze)
        Assert.Contains("Get the full version of RightWriter 5.0 to analyze more text!", Form.TextToAnalyze)
        Assert.Matches("<SPAN[^>]*>was written</SPAN>", Form.RightWriteBrowser.DocumentText)
    End Sub

    <Fact>
    Public Sub AnalyzeWithAnEmptyBoxAsksForAFile()
        ' With an empty box, Analyze opens the file dialog and Cancel closes it; Seen.Single()
        ' fails if any other dialog appeared.
        Using answer As New DialogAnswerer("Cancel")
            Analyze(String.Empty)
            Assert.Equal("Open text file", answer.Seen.Single()(0))
        End Using
        Assert.True(Form.AnalyzeButton.Enabled And Not Form.StopButton.Enabled)
    End Sub
End Class

''' <summary>The rules the report rests on: highlight and info flags, ignored codes, texts without findings, links.</summary>
Public Class ReportRuleTests
    Inherits FormTest

    <Fact>
    Public Sub AFlagWithWordsIsMarkedAndAWholeSentenceFlagIsInformation()
        ' The flags are passed with the long-sentence flag first, and the item is built for
        ' paragraph 1, which shows up in the ids para1 and para1ttip1.
        Dim item As New RWMatchItem("The book was written by Sam.", New List(Of String) From {
            "<<* S3. LONG SENTENCE (31 WORDS) *>>", "<<* S1. PASSIVE VOICE: was written *>>"}, 1)
        ' The item reorders its flags, so the passive flag comes first although it was passed
        ' second.
        Assert.Equal(New String() {"<<* S1. PASSIVE VOICE: was written *>>", "<<* S3. LONG SENTENCE (31 WORDS) *>>"}, item.Flags)
        ' The item's default member takes the browser and returns the paragraph's HTML: hidden
        ' info spans inside a DIV with display:none, followed by the P element with the marked
        ' words.
        Dim html As String = item(Form.RightWriteBrowser)
        Assert.Matches("^<DIV style=""display:none""><SPAN id=""para1ttip1""[^>]*>A form of ""be""", html)
        ' The $ anchor requires the paragraph to close the HTML, and the TITLE,'Passive voice'
        ' fragment shows that the span's handler carries the rule's name.
        Assert.Matches("<P name=""para1""[^>]*>The book <SPAN[^>]*TITLE,'Passive voice'\)""[^>]*>was written</SPAN> by Sam\.</P>$", html)
    End Sub

    <Fact>
    Public Sub IgnoredRulesLeaveNoFlags()
        ' The base class resets the settings to their defaults before and after each test, so
        ' switching these two off affects only this test.
        Settings.IgnorePassiveVoice = True
        Settings.IgnoreLongSentence = True
        Analyze("The report was written by the committee and it was read by every member of the board " &
                "who had come to the meeting that was held in the old hall near the river last week on Friday.")
        Assert.DoesNotContain("PASSIVE VOICE", Form.RightWriteBrowser.DocumentText)
        Assert.DoesNotContain("LONG SENTENCE", Form.RightWriteBrowser.DocumentText)
    End Sub

    <Fact>
    Public Sub ATextWithoutFindingsIsReportedAsItIs()
        ' A four-word text with no findings is written as an unmarked paragraph, and the summary
        ' counts Words: 4.
        Analyze("This text is fine.")
        Assert.Matches("<P name=""para1""[^>]*>This text is fine\.", Form.RightWriteBrowser.DocumentText)
        Assert.DoesNotContain("<SPAN", Form.RightWriteBrowser.DocumentText)
        Assert.Contains("Words: 4", Form.ResultsBrowser.DocumentText)
    End Sub

    <Fact>
    Public Sub AFlaggedWordIsMarkedInTheTextAndNotInTheMarkup()
        ' "color" is marked both after a space and before "!", while the paragraph's own style
        ' attribute, whose background-color also contains that word, must stay intact.
        Analyze("Add more color. color!")
        Assert.Matches("<P name=""para1"" style=""background-color: AliceBlue"">Add more <SPAN[^>]*>color</SPAN>\. <SPAN[^>]*>color</SPAN>!",
                       Form.RightWriteBrowser.DocumentText)
    End Sub

    <Fact>
    Public Sub AddressesBecomeLinksWhenTheOptionsSaySo()
        ' Both options are reset to off; switched on, mail addresses become mailto links and web
        ' addresses become http anchors.
        Settings.RecognizeURLS = True
        Settings.DetectEmailAddresses = True
        Analyze("Write to sam@example.com today. See http://www.example.com.au/page for more.")
        Assert.Contains("<a href=""mailto:sam@example.com", Form.RightWriteBrowser.DocumentText)
        Assert.Contains("<a href=""http://www.example.com.au/page"">", Form.RightWriteBrowser.DocumentText)
    End Sub
End Class
