''' <summary>
''' Checks that a newly shown form, with settings at their defaults, takes its status bar texts and
''' client size from the settings, shows the default style, and opens with Analyze enabled and Stop
''' disabled.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartFillsTheStatusBarAndOpensReady()
        Assert.Equal(Settings.SpellCheckLanguage, Form.SpellingLanguageText.Text)
        Assert.Equal(Settings.LanguageToolLanguage, Form.GrammarLanguageText.Text)
        Assert.Equal("General Public", Form.AnalysisStyle.Text)
        Assert.Equal("16.0", Form.WordVersionInstalled.Text)
        Assert.Equal(Settings.MySize, Form.ClientSize)
        Assert.True(Form.AnalyzeButton.Enabled And Form.ReportTabControl.Enabled And Not Form.StopButton.Enabled)
    End Sub
End Class
