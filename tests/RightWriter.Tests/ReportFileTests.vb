Imports System.IO

''' <summary>Report files and the File and Tools menus: save and open .rwa, Show Html, print, options, font.</summary>
Public Class ReportFileTests
    Inherits FormTest

    ''' <summary>
    ''' All these tests share one report path in the temp folder, and each test deletes or
    ''' overwrites the file before using it.
    ''' </summary>
    Private ReadOnly ReportFile As String = Path.Combine(Path.GetTempPath(), "rw-test.rwa")

    <Fact>
    Public Sub ASavedReportOpensAgainWithItsTextPagesAndStyle()
        ' Deleting the file first means the save dialog never finds an existing file and asks
        ' whether to overwrite it.
        File.Delete(ReportFile)
        Analyze("The letter was written by Ann.")
        Dim text As String = Form.TextToAnalyze, report As String = Form.RightWriteBrowser.DocumentText
        Dim summary As String = Form.ResultsBrowser.DocumentText, style As String = Form.AnalysisStyle.Text
        Using answer As New DialogAnswerer("Save:" & ReportFile)
            Form.SaveToolStripMenuItem.PerformClick()
        End Using
        ' Clear and the emptied style label make sure that every value checked after opening comes
        ' from the file.
        Form.ClearButton.PerformClick()
        Form.AnalysisStyle.Text = String.Empty
        Using answer As New DialogAnswerer("Open:" & ReportFile)
            Form.OpenAnalysisFileMenuItem.PerformClick()
        End Using
        Assert.Equal(text, Form.TextToAnalyze)
        Assert.Equal(report, Form.RightWriteBrowser.DocumentText)
        Assert.Equal(summary, Form.ResultsBrowser.DocumentText)
        Assert.Equal(style, Form.AnalysisStyle.Text)
        ' Opening the File menu lets the form refresh its items, and print and save must then be
        ' enabled because a report is loaded.
        Form.FileToolStripMenuItem.PerformClick()
        Assert.True(Form.PrintSummaryReportToolStripMenuItem.Enabled And Form.SaveToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotAReportGetsAMessage()
        ' Plain text stored under the .rwa name must bring up one message after the open dialog,
        ' two dialogs in all, and leave the box text as it was.
        File.WriteAllText(ReportFile, "just text")
        Form.TextToAnalyzeRTB.Text = "Kept."
        Using answer As New DialogAnswerer("Open:" & ReportFile, "OK")
            Form.OpenAnalysisReport.PerformClick()
            Assert.Equal(2, answer.Seen.Count)
        End Using
        Assert.Equal("Kept.", Form.TextToAnalyze)
    End Sub

    <Fact>
    Public Sub ShowHtmlShowsThePagesSource()
        Analyze("The letter was written by Ann.")
        ' Each Close step closes one source window, and Seen(n)(1) holds that window's first text
        ' field, which is the page source.
        Using answer As New DialogAnswerer("Close", "Close")
            Form.ShowHtmlToolStripMenuItem.PerformClick()
            Form.ShowSummaryCode.PerformClick()
            Assert.Equal(Form.RightWriteBrowser.DocumentText, answer.Seen(0)(1))
            Assert.Equal(Form.ResultsBrowser.DocumentText, answer.Seen(1)(1))
        End Using
    End Sub

    <Fact>
    Public Sub PrintWithoutAReportSaysThereIsNothingToPrint()
        ' "Yes" answers the single message, and afterwards the File menu must show print and save
        ' disabled.
        Using answer As New DialogAnswerer("Yes")
            Form.PrintGrammarCorrectionReportToolStripMenuItem.PerformClick()
            Assert.Equal(1, answer.Seen.Count)
        End Using
        Form.FileToolStripMenuItem.PerformClick()
        Assert.False(Form.PrintToolStripMenuItem.Enabled Or Form.SaveToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub OptionsAndTheReportFontShowInTheNextReport()
        ' The options dialog gets "Technical" and then "Apply and Close"; the font dialog gets 14
        ' typed into its first editable field and then OK.
        Using answer As New DialogAnswerer("Technical", "Apply and Close", "OK:14")
            Form.OptionsToolStripMenuItem.PerformClick()
            Form.SetReportFontToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("Technical", Form.AnalysisStyle.Text)
        Analyze("The letter was written by Ann.")
        Assert.Contains("font-size: 14pt;", Form.RightWriteBrowser.DocumentText)
        Assert.Contains("using Technical Analysis Method", Form.RightWriteBrowser.DocumentText)
    End Sub

    <Fact>
    Public Sub OptionsOnA64BitSystemKeepTheStoredStyle()
        Settings.TechnicalIsChecked = True
        ' Reflection sets the application's non-public Do64BitTest field, and the Finally block
        ' turns it off again so later tests run with it off.
        Dim do64BitTest As Reflection.FieldInfo = GetType(RightWriter.My.MyApplication).GetField("Do64BitTest",
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        do64BitTest.SetValue(RightWriter.My.MyProject.Application, True)
        Try
            Using answer As New DialogAnswerer("Apply and Close")
                Form.OptionsToolStripMenuItem.PerformClick()
            End Using
        Finally
            do64BitTest.SetValue(RightWriter.My.MyProject.Application, False)
        End Try
        ' With the flag on, applying the options must keep the stored Technical choice.
        Assert.True(Settings.TechnicalIsChecked)
        Assert.Equal("Technical", Form.AnalysisStyle.Text)
    End Sub
End Class
