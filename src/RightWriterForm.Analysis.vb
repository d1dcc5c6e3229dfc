' Runs the main window's text analysis: the input box's text is tidied, written to test.txt in a
' temporary folder, passed to right.exe, and its test.out becomes an HTML report and a
' colour-coded summary page. The Analyze button handler calls PrepStart, then Analyze, which calls
' AnalyzeFile, which ends in ContinueProcessing, and EndAnalysis always runs at the end. These
' steps share the DataPath folder and the flags CanceledProcessing, ResultsGenerated,
' entered_Analysis and StopAllNavigation. The code and rule tables read from XML in the
' constructor back the lookup helpers (GetCode, GetCodeType, GetColor, MakeSpan,
' DoSearchByPattern), which turn coded lines into styled text. ClearScreen resets the flags and
' pages, and closing the form saves settings and deletes the temporary folder.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.IO.Path
Imports Microsoft.Office.Interop
Partial Public Class RightWriterForm
    Inherits Form

    ''' <summary>
    ''' Folder of the running program with a trailing separator, so file names such as "right.exe"
    ''' can be appended directly.
    ''' </summary>
    Private ReadOnly AppPath As String
    ''' <summary>
    ''' Temporary working folder shared by the engine input and output, the summary page and the
    ''' cleanup steps; it is created on demand and removed by DoShutdown.
    ''' </summary>
    Private ReadOnly DataPath As String
    ''' <summary>
    ''' Matches text holding a "&lt;&lt;*" opening, at least one more character and a "&gt;&gt;"
    ''' close, optionally wrapped in carets; the .* parts stretch each match over the text around
    ''' the marker.
    ''' </summary>
    Private ReadOnly AllCodesPattern As String

    Public Sub New()
        InitializeComponent()
        AppPath = Application.StartupPath & DirectorySeparatorChar
        DataPath = GetTempPath() & "Rw5-Tmp"
        ' DoSearchByPattern uses this pattern to split the engine's report into coded lines and
        ' the plain paragraphs between them.
        AllCodesPattern = "(.*\^*<{2}\*..*>>\^*.*|.*<{2}\*..*>{2}.*)"
        AnalysisFileFilter = "RightWriter Analysis Report (*.rwa)|*.rwa"
        TextFilter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        xmlCodeFile = AppPath & "CodeDescriptions.xml"
        xmlRulesFile = AppPath & "GrammarRules.xml"
        ' ContinueProcessing starts each summary from this header and appends one paragraph per
        ' summary line; the body font comes from the saved settings at construction time.
        SummaryTemplate = "<html>" & vbCrLf & "<head><title>RightWriter 5.0 Summary</title></head>" & vbCrLf &
            "<body style=""font-family:" & My.Settings.BodyFont.Name & """>" & vbCrLf & "<h3>Analysis Summary</h3>"
        ' Both XML files must load here or the form cannot be built; "Codes" rows give a code's
        ' short name (column 1) and description (column 2), and "Rules" rows give a code (column
        ' 0) and a regex (column 1).
        XmlMsgDs = New DataSet()
        XmlMsgDs.ReadXml(xmlCodeFile)
        XmlMsgBs = New BindingSource(XmlMsgDs, "Codes")
        XmlRulesDs = New DataSet()
        XmlRulesDs.ReadXml(xmlRulesFile)
        XmlRulesBs = New BindingSource(XmlRulesDs, "Rules")
        WordDictionary.DictionaryFolder = Application.StartupPath
        WordVersionInstalled.Text = My.Application.MSWordVersion
        ShowSettings()
        ' Restores the size and state that the FormClosing handler stored, so the window reopens
        ' as it was left.
        ClientSize = My.Settings.MySize
        WindowState = My.Settings.MyWindowState
        EnableControls(True)
    End Sub

    ''' <summary>
    ''' The status bar's spelling and grammar languages and analysis style, from the settings.
    ''' </summary>
    Private Sub ShowSettings()
        SpellingLanguageText.Text = My.Settings.SpellCheckLanguage
        GrammarLanguageText.Text = My.Settings.LanguageToolLanguage
        SetAnalysisStyle()
    End Sub

    Public Sub SetAnalysisStyle()
        ' Technical takes precedence over Fiction; when neither setting is checked the label falls
        ' back to "General Public".
        If My.Settings.TechnicalIsChecked Then
            AnalysisStyle.Text = "Technical"
        ElseIf My.Settings.FictionIsChecked Then
            AnalysisStyle.Text = "Fiction"
        Else
            AnalysisStyle.Text = "General Public"
        End If
    End Sub

    Public Sub SetWaitCursor(ByVal waiting As Boolean)
        Cursor = If(waiting, Cursors.WaitCursor, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Enables the action controls and disables Stop, or the other way round while an analysis runs.
    ''' </summary>
    Private Sub EnableControls(ByVal enable As Boolean)
        For Each item As ToolStripItem In New ToolStripItem() {PasteToolStripMenuItem, PasteContextMenuItem, PasteToolStripButton,
                AnalyzeToolStripMenuItem, AnalyzeToolStripButton, ClearToolStripMenuItem, ClearToolStripButton, OpenToolStripButton,
                OpenTextFileToolStripMenuItem, OpenAnalysisFileMenuItem, SaveToolStripMenuItem}
            item.Enabled = enable
        Next
        For Each item As Control In New Control() {PasteButton, AnalyzeButton, ClearButton, ReportTabControl}
            item.Enabled = enable
        Next
        StopButton.Enabled = Not enable
    End Sub

    ''' <summary>
    ''' Reads the rich text box on every access, so the text that AnalyzeFile writes includes the
    ''' punctuation fixes Analyze has just made.
    ''' </summary>
    Public ReadOnly Property TextToAnalyze As String
        Get
            Return TextToAnalyzeRTB.Text
        End Get
    End Property

    ''' <summary>
    ''' Writes the engine's input, test.txt in DataPath, and points the folder watchers there.
    ''' </summary>
    Public Sub WriteTextFile(ByVal text As String)
        My.Computer.FileSystem.CreateDirectory(DataPath)
        DataFolderFilesMonitor.Path = DataPath
        DataFolderMonitor.Path = DataPath
        File.WriteAllText(DataPath & "\test.txt", text)
    End Sub

    ''' <summary>
    ''' Both searches in DoSearchByPattern go through this method.
    ''' </summary>
    Public Function DoSearch(ByVal stringtotest As String, ByVal pattern As String) As MatchCollection
        Return New RWMatchItem(0).DoSearch(stringtotest, pattern)
    End Function

    ''' <summary>
    ''' Removes the temporary folder DataPath with all it holds.
    ''' </summary>
    Public Sub DoShutdown()
        If Directory.Exists(DataPath) Then Directory.Delete(DataPath, True)
    End Sub

    ''' <summary>
    ''' Reads right.exe's test.out: the report goes to the Analysis Results tab and the figures after
    ''' the SUMMARY line to the Summary Page, the FK and FOG lines in their colours.
    ''' </summary>
    Public Sub ContinueProcessing()
        Dim outFile As String = DataPath & "\test.out"
        Dim output As String = If(File.Exists(outFile), File.ReadAllText(outFile), String.Empty)
        ' An absent file and a file of only whitespace are treated alike: the user sees an error
        ' and no pages are built.
        If output.Trim = String.Empty Then
            MessageBox.Show("The analysis engine gave no results!", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        BuildAnalysisHTML(output)
        ' Set by the FormClosing handler, so a close during the build skips the summary and leaves
        ' the flags unset.
        If CanceledProcessing Then Exit Sub
        Dim summary As String = SummaryTemplate
        ' 17 is the length of "<<** SUMMARY **>>", so the split starts just after the marker;
        ' splitting on both CR and LF with empty entries removed keeps CRLF pairs from producing
        ' blank paragraphs.
        For Each line As String In output.Substring(output.IndexOf("<<** SUMMARY **>>") + 17).Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A line containing "(FOG)" yields "FOG" and is coloured with GetColor("FOG"), the fog
            ' colour setting; lines with neither tag get a plain paragraph, and HtmlEncode keeps
            ' their text from being read as markup.
            Dim code As String = Regex.Match(line, "\((FK|FOG)\)").Groups(1).Value
            summary &= vbCrLf & "<p" & If(code = "", "", " style=""color: " & GetColor(code) & """") & ">" & Web.HttpUtility.HtmlEncode(line) & "</p>"
        Next
        SaveAndDisplaySummary(summary, DataPath & "\summary.htm")
        ' These flags tell ReportPage_Enter that results exist and Analyze that a report is shown;
        ' StopAllNavigation freezes the browsers until ClearScreen clears it.
        ResultsGenerated = True
        isAnalyzed = True
        StopAllNavigation = True
    End Sub

    ''' <summary>
    ''' The report's "#ShowSummary" link opens the Summary Page; while StopAllNavigation is set the
    ''' pages stay as they are.
    ''' </summary>
    Private Sub Browser_Navigating(ByVal sender As Object, ByVal e As WebBrowserNavigatingEventArgs) _
        Handles RightWriteBrowser.Navigating, ResultsBrowser.Navigating, LTBrowser.Navigating
        ' StopAllNavigation is set by ContinueProcessing and cleared by ClearScreen before it
        ' loads the start page, so that page load is not blocked.
        If e.Url.ToString.EndsWith("#ShowSummary") Then
            ReportTabControl.SelectedTab = SummaryPage
            e.Cancel = True
        ElseIf StopAllNavigation Then
            e.Cancel = True
        End If
    End Sub

    Private Sub StopButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StopButton.Click
        EndAnalysis()
    End Sub

    Private Sub InputPage_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles InputPage.Enter
        TextToAnalyzeRTB.Focus()
    End Sub

    Private Sub ReportPage_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles HTMLPage.Enter, SummaryPage.Enter
        ' ResultsGenerated is cleared at the start of Analyze and set only by ContinueProcessing,
        ' so this hint shows until a run has finished.
        If Not ResultsGenerated Then RightWriterSP.Text = "No analysis to show yet: paste or open a text and press Analyze."
    End Sub

    Private Sub DataFolderMonitor_Created(ByVal sender As Object, ByVal e As FileSystemEventArgs) _
        Handles DataFolderFilesMonitor.Created, DataFolderMonitor.Created
        ' Each file created in the watched folder, such as test.out, is echoed to the status bar.
        UpdateStatus("Created " & e.Name)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click
        ShowOpenFileContextMenu(RightWriterMainToolStrip.PointToScreen(New Point(OpenToolStripButton.Bounds.Left, OpenToolStripButton.Bounds.Bottom)))
    End Sub


    ' ReSharper disable once InconsistentNaming
    Private Sub AnalyzeButton_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles AnalyzeButton.Click, AnalyzeToolStripMenuItem.Click, AnalyzeToolStripButton.Click
        CheckInDebug("Enter AnalyzeButton_Click event")
        Try
            ' If preparation fails the run is abandoned before the wait cursor is set, and
            ' EndAnalysis restores the controls PrepStart disabled.
            CheckInDebug("Call PrepStart")
            PrepStart()
        Catch ex As Exception
            EndAnalysis()
            MessageBox.Show("Error preparing for analysis!" & vbCrLf & "(" & ex.Message & vbCrLf & ex.StackTrace & ")" &
                            vbCrLf & "(" & ex.StackTrace & ")", Text, MessageBoxButtons.OK, MessageBoxIcon.Error,
                            MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try
        SetWaitCursor(True)
        Refresh()
        ReportTabControl.SelectedTab = InputPage
        Try
            ' Analyze catches most of its own errors; anything that escapes is shown here, and
            ' EndAnalysis runs in both cases so the controls always come back.
            Analyze()
        Catch ex As Exception
            MessageBox.Show("Error Info: " & vbCrLf & ex.Message & vbLf & "[" & ex.GetType.ToString & "]", Text,
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        EndAnalysis()
        UpdateStatus("Ready")
        Refresh()
        My.Application.DoEvents()
    End Sub

    Private Sub Analyze()
        ' Moves a space that precedes a comma or period to after it, so "word ,next" becomes
        ' "word, next"; the changed text is what gets analysed.
        TextToAnalyzeRTB.Text = TextToAnalyzeRTB.Text.Replace(" ,", ", ")
        TextToAnalyzeRTB.Text = TextToAnalyzeRTB.Text.Replace(" , ", ", ")
        TextToAnalyzeRTB.Text = TextToAnalyzeRTB.Text.Replace(" .", ". ")
        TextToAnalyzeRTB.Text = TextToAnalyzeRTB.Text.Replace(" . ", ".  ")
        ' Cleared before the run so a failed run cannot leave old results marked as current.
        ResultsGenerated = False
        ' Deleting a file that does not exist throws; the empty Catches let analysis go on without
        ' earlier results.
        Try

            My.Computer.FileSystem.DeleteFile(DataPath & "\test.htm", FileIO.UIOption.OnlyErrorDialogs,
                                              FileIO.RecycleOption.DeletePermanently)
        Catch ex As Exception
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(DataPath & "\summary.htm", FileIO.UIOption.OnlyErrorDialogs,
                                              FileIO.RecycleOption.DeletePermanently)
        Catch ex As Exception
        End Try
        ' A second Analyze after a finished run only switches to the report tab; ClearScreen
        ' resets entered_Analysis so the engine runs again.
        If (entered_Analysis) And ReportTabControl.Enabled And (Not My.Application.RunningOnNT64) Then
            ReportTabControl.SelectedTab = HTMLPage
            Exit Sub
        End If
        Try
            Dim isopen_Text As Boolean
            ' Text already in the box is analysed as is; otherwise the user is asked to open a
            ' file first, and declining ends the run.
            If Not TextToAnalyze = String.Empty Then
                ReportTabControl.SelectedTab = InputPage
                ' Dropping the current analysis object means the next report comes from this run
                ' only.
                CurAnalysisFile = Nothing
                Try
                    AnalyzeFile()
                Catch ex As Exception
                    EndAnalysis()
                    MessageBox.Show("Error analyzing textfile!" & vbCrLf & "(" & ex.Message & vbCrLf &
                                    ex.StackTrace & ")" & vbCrLf & "(" & ex.StackTrace & ")", Text, MessageBoxButtons.OK,
                                    MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                entered_Analysis = True
                Exit Sub
            End If
            ReportTabControl.SelectedTab = InputPage
            isopen_Text = OpenExistingTextFile()
            If isopen_Text Then
                UpdateStatus("Preparing to analyze...(please wait)")
                CurAnalysisFile = Nothing
                Try
                    AnalyzeFile()
                Catch ex As Exception
                    EndAnalysis()
                    MessageBox.Show("Error:" & vbCrLf & ex.Message & vbCrLf & "[" & ex.GetType.ToString & "]", Text,
                                    MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try
                entered_Analysis = True
            Else
                EndAnalysis()
            End If
            Exit Sub
        Catch eX As Exception
            EndAnalysis()
            MessageBox.Show(eX.Message & vbCrLf & eX.StackTrace & vbCrLf & "[" & eX.GetType.ToString & "]", Text,
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Sub AnalyzeFile()
        ' On a 64-bit system the engine is never started, so no output is read and no report is
        ' produced.
        If My.Application.RunningOnNT64 Then Exit Sub
        Dim p As New Process
        LoadFiles()
        LoadDictionaries()
        WriteTextFile(TextToAnalyze)
        p.StartInfo.WorkingDirectory = DataPath
        ' right.exe runs in DataPath with relative names, reading test.txt and writing test.out
        ' there, where ContinueProcessing looks for it.
        p.StartInfo.FileName = AppPath & "right.exe"
        p.StartInfo.Arguments = "test.txt test.out /B"
        p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        p.StartInfo.RedirectStandardInput = False 'Default
        p.StartInfo.RedirectStandardOutput = False
        p.StartInfo.RedirectStandardError = False
        p.StartInfo.UseShellExecute = True
        p.Start()
        ' Waits at most 10 seconds; an engine still running then is killed, and ContinueProcessing
        ' reports no results if test.out was not written.
        p.WaitForExit(10000)
        If p.HasExited = False Then
            p.Kill()
        End If
        p.Close()
        ContinueProcessing()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ClearToolStripMenuItem.Click, ClearButton.Click, ClearToolStripButton.Click
        ' Clears the text and pages first, then EndAnalysis restores the idle control state.
        ClearScreen()
        EndAnalysis()
        ReportTabControl.SelectedTab = InputPage
    End Sub

    Public Sub ClearScreen()
        SetWaitCursor(True)
        EnableControls(False)
        UpdateStatus("Clearing...")
        TextToAnalyzeRTB.Text = String.Empty
        ' On 64-bit systems the browsers are not reloaded and navigation stays blocked.
        If Not My.Application.RunningOnNT64 Then
            EnableControls(True)
            StopAllNavigation = False
            ResultsBrowser.AllowNavigation = True
            RightWriteBrowser.AllowNavigation = True
            ' This sleep blocks the UI thread for 300 ms before both browsers are sent to the
            ' start page.
            Thread.Sleep(300)
            CheckInDebug("Navigating to " & AppPath & "SharewareVersoionShow.htm!")
            RightWriteBrowser.Navigate(AppPath & "SharewareVersoionShow.htm")
            CheckInDebug("Navigating to " & AppPath & "SharewareVersoionShow.htm!")
            ResultsBrowser.Navigate(AppPath & "SharewareVersoionShow.htm")
            ' Controls are disabled again while the pages load and re-enabled at the end of this
            ' method.
            EnableControls(False)
        End If
        CheckInDebug("Navigating to about:blank(3rd)!")
        LTBrowser.Navigate("about:blank")
        CleanFiles()
        ReportTabControl.SelectedTab = InputPage
        ' Resetting these flags makes the next Analyze run the engine instead of just showing the
        ' old report tab.
        userpasted = False
        entered_Analysis = False
        EnableControls(True)
        SetWaitCursor(False)
        Refresh()
        UpdateStatus("Ready")
        My.Application.DoEvents()
    End Sub

    ' ReSharper disable once UnusedMember.Global
    Private Function AppendText(ByVal Text As String, ByVal elementType As String, ByVal elementID As String, ByVal elementStyle As String) As HtmlElement
        With RightWriteBrowser
            If Not .Document Is Nothing Then
                Dim mypar As HtmlElement
                With .Document
                    mypar = .CreateElement(elementType)
                    If elementID <> String.Empty Then
                        mypar.Name = elementID
                    End If
                    If elementStyle <> String.Empty Then
                        mypar.Style = elementStyle
                    End If
                    If Text <> String.Empty Then
                        mypar.InnerText = Text
                    End If
                End With
                Return mypar
            End If
        End With
        Return Nothing
    End Function

    Public Function GetCodeStyle(ByVal code As String) As String
        ' An empty code becomes "O", which GetColor sends to its default BlanchedAlmond colour.
        If code = "" Then code = "O"
        ' "paragraph" and "disclaimer" are pseudo-codes that get a background style instead of
        ' coloured bold text.
        If code = "paragraph" Then
            Return "background-color: " & ColorTranslator.ToHtml(My.Settings.Paragraph_Background)
        ElseIf code = "disclaimer" Then
            Return "background-color: white; text-effect:flash"
        End If
        Return "color: " & GetColor(code) & ";font-weight: bold;cursor:pointer;"
    End Function

    ''' <summary>
    ''' Returns the trimmed text between the end of m and the start of the next match; with no
    ''' further match NextMatch has Index 0 and the rest of the string is taken. For m at 2 with
    ''' length 3 and the next match at 10, it returns Substring(5, 5), trimmed.
    ''' </summary>
    Public Function GetParaGraph(ByVal SourceText As String, ByVal m As Match) As String
        Dim result As String
        If m.NextMatch.Index = 0 Then
            result = SourceText.Substring(m.Index + m.Length).Trim()
        Else
            result = SourceText.Substring(m.Index + m.Length, m.NextMatch.Index - (m.Index + m.Length)).Trim()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same as the two-argument overload, but the caller supplies the following match n; an n at
    ''' index 0 means "to the end of the text".
    ''' </summary>
    Public Function GetParaGraph(ByVal SourceText As String, ByVal m As Match, ByVal n As Match) As String
        Dim result As String
        If n.Index = 0 Then
            result = SourceText.Substring(m.Index + m.Length).Trim()
        Else
            result = SourceText.Substring(m.Index + m.Length, n.Index - (m.Index + m.Length)).Trim()
        End If
        Return result
    End Function

    Public Function MakeHiddenSpan(ByVal ValueWithCode As String, ByVal TagIDNumber As Integer) As HtmlElement
        Dim code As String
        Dim CodeMsg As String
        code = GetCode(ValueWithCode)
        ' The filter text is also kept on the binding source and used for the Select on the
        ' underlying table; CodeRow is a shared field, so it holds this lookup's rows afterwards.
        XmlMsgBs.Filter = "CodeID=" & "'" & code & "'"
        CodeRow = CType(XmlMsgBs.DataSource, DataSet).Tables(0).Select(XmlMsgBs.Filter)
        CodeMsg = String.Empty
        If CodeRow.Length = 0 Then
            CodeMsg = "No Description available!"
        Else
            ' Column 2 of the Codes table holds the long description shown in the hidden span.
            CodeMsg = CodeRow(0)(2).ToString.Normalize
        End If
        Dim elmNewSpan As HtmlElement = RightWriteBrowser.Document.CreateElement("SPAN")
        ' Ids take the form "span" plus the tag number, for example "span7"; DISPLAY:none keeps
        ' the description out of the page flow.
        elmNewSpan.Id = "span" & TagIDNumber.ToString
        elmNewSpan.Style = GetCodeStyle(code) + ";DISPLAY:none"
        elmNewSpan.InnerHtml = CodeMsg
        Return elmNewSpan
    End Function

    ''' <summary>
    ''' Wraps a piece of text in a coloured span whose mouse handlers call the page's TagToTip and
    ''' UnTip scripts, passing elementID and the code's short name as the title; the element is
    ''' never inserted, only its markup string is returned.
    ''' </summary>
    Public Function MakeSpan(ByVal ValueWithCode As String, ByVal ValueToWrap As String, ByVal elementID As String) As String
        Dim codeStyle As String = GetCodeStyle(GetCode(ValueWithCode))
        Dim elmNewSpan As HtmlElement = RightWriteBrowser.Document.CreateElement("SPAN")
        elmNewSpan.Style = codeStyle
        ' Apostrophes become a typographic quote so they cannot end the single-quoted script
        ' string built below.
        Dim toolTipStr As String = GetCodeType(ValueWithCode).Replace("'", "&#8217;")
        elmNewSpan.SetAttribute("onmouseover", "TagToTip('" & elementID & "',WIDTH,'-350',TITLE,'" & toolTipStr & "')")
        elmNewSpan.SetAttribute("onmouseout", "UnTip()")
        elmNewSpan.InnerText = ValueToWrap
        Return elmNewSpan.OuterHtml
    End Function

    ''' <summary>
    ''' Rebuilds the report text: before each coded line it puts the preceding paragraph followed by
    ''' one "&lt;&lt;* code. name: text *&gt;&gt;" line for every capture of every grammar rule
    ''' found in that paragraph. The text after the last coded line is appended without rule lines,
    ''' and a string with no coded lines comes back unchanged.
    ''' </summary>
    Public Function DoSearchByPattern(ByVal searchstring As String) As String
        Dim result As String
        Dim matches As MatchCollection
        Dim newstring As String
        matches = DoSearch(searchstring, AllCodesPattern)
        newstring = String.Empty
        ' With no matches, matches(0) throws, and the catch stores the trimmed whole string; the
        ' result is then empty and the input is returned as is.
        Try
            newstring = Regex.Replace(searchstring.Substring(0, matches(0).Index), vbLf, vbCrLf)
        Catch ex As Exception
            newstring = searchstring.Trim
        End Try
        result = String.Empty
        If matches.Count > 0 Then
            For Each match As Match In matches
                If newstring <> String.Empty Then
                    If result = String.Empty Then
                        result = newstring
                    Else
                        result &= vbCrLf & newstring
                    End If
                    ' Every rule row is applied in table order to the paragraph preceding each
                    ' coded line.
                    PatternRow = CType(XmlRulesBs.DataSource, DataSet).Tables(0).Select()
                    For Each patterns As DataRow In PatternRow
                        Dim morematches As MatchCollection = DoSearch(newstring, patterns.ItemArray(1).ToString)
                        If morematches.Count > 0 Then
                            For Each moreM As Match In morematches
                                For Each CaptureM As Capture In moreM.Captures
                                    ' A rule whose code is "G12" and which captures "their" adds
                                    ' the line "<<* G12. <short name>: their *>>", with the
                                    ' capture trimmed of CR, LF and spaces.
                                    result = result & vbCrLf & "<<* " & patterns.ItemArray(0).ToString & ". " & GetCodeType(patterns.ItemArray(0).ToString) & ": " &
                                             CaptureM.Value.Trim(New Char() {ControlChars.Lf, ControlChars.Cr, " "c}) & " *>>"
                                Next
                            Next
                        End If

                    Next
                End If
                result = result & vbCrLf & match.Value
                ' The paragraph between this match and the next becomes the text checked on the
                ' next pass.
                newstring = Regex.Replace(GetParaGraph(searchstring, match), vbLf, vbCrLf)
            Next
            If newstring <> String.Empty Then
                result = result & vbCrLf & newstring
            End If
        End If
        If result = String.Empty Then
            result = searchstring
        End If

        Return result
    End Function

    ''' <summary>
    ''' Looks up the code's short name in column 1 of the Codes table and returns "Unknown Reason"
    ''' when the code is not listed; like MakeHiddenSpan, it overwrites the binding source filter
    ''' and CodeRow.
    ''' </summary>
    Public Function GetCodeType(ByVal ValueWithCode As String) As String
        Dim code As String
        code = GetCode(ValueWithCode)
        XmlMsgBs.Filter = "CodeID=" & "'" & code & "'"
        Dim CodeMsg As String
        CodeMsg = String.Empty
        CodeRow = CType(XmlMsgBs.DataSource, DataSet).Tables(0).Select(XmlMsgBs.Filter)
        If CodeRow.Length = 0 Then
            CodeMsg = "Unknown Reason"
        Else
            CodeMsg = CodeRow(0)(1).ToString
        End If

        Return CodeMsg
    End Function

    Public Function GetColor(ByVal code As String) As String
        ' The "O" default keeps Substring(0, 1) below from failing on an empty code.
        If code = "" Then code = "O"
        ' The four exact codes FK, FOG, JAR and ST are checked before the first-letter rules, so
        ' "ST" takes the strength colour, not the style colour.
        If code = "FK" Then
            Return ColorTranslator.ToHtml(My.Settings.Flesh_Kincaid_BackColor)
        ElseIf code = "FOG" Then
            Return ColorTranslator.ToHtml(My.Settings.Fog_BackColor)
        ElseIf code = "JAR" Then
            Return ColorTranslator.ToHtml(My.Settings.Jargon_Index_BackBolor)
        ElseIf code = "ST" Then
            Return ColorTranslator.ToHtml(My.Settings.Relative_Strength_BackColor)
        End If
        ' Other codes are coloured by their first letter: "P3" takes PunctuationColor, "A" shares
        ' the grammar colour with "G", and unknown letters such as "O" get BlanchedAlmond.
        Dim resultCode As String = code.Substring(0, 1)
        If resultCode = "S" Then
            Return ColorTranslator.ToHtml(My.Settings.StyleColor)
        ElseIf resultCode = "P" Then
            Return ColorTranslator.ToHtml(My.Settings.PunctuationColor)
        ElseIf resultCode = "G" OrElse resultCode = "A" Then
            Return ColorTranslator.ToHtml(My.Settings.GrammarColor)
        ElseIf resultCode = "U" Then
            Return ColorTranslator.ToHtml(My.Settings.UsageColor)
        ElseIf resultCode = "C" Then
            Return ColorTranslator.ToHtml(My.Settings.CapitalizationColor)
        ElseIf resultCode = "D" Then
            Return ColorTranslator.ToHtml(My.Settings.Descriptive_Index_BackColor)
        Else
            Return ColorTranslator.ToHtml(Color.BlanchedAlmond)
        End If
    End Function

    Public Function GetCode(ByVal value As String) As String
        ' The first alternative takes one of S, P, U, G or C, any digits and a dot, so "<<* S12.
        ' Passive" yields "S12."; the second takes capitals followed by two digits, as in "AB34".
        Dim pattern As String = "[SPUGC]{1}[0-9]*\.|[A-Z]*[0-9]{2}"
        Dim myCode As String = Regex.Match(value, pattern).Value
        ' The split drops the trailing dot ("S12." gives "S12"); with no match the value is empty
        ' and an empty code is returned.
        Dim result() As String = myCode.Split(New Char() {"."c})
        Return result(0)
    End Function

    Public Sub CreateHtmlFile(ByVal htmlCodeToWrite As String)
        ' The stream stays open through an 850 ms wait after the flush and is then closed.
        Dim htmlFile As New StreamWriter(AppPath & "\test.htm")
        htmlFile.Write(htmlCodeToWrite)
        htmlFile.Flush()
        Wait(850)
        htmlFile.Close()
    End Sub

    Public ReadOnly Property SupportLink As String
        Get
            Return "<a href=" & Chr(34) & "http://www.support-site.example" & Chr(34) & "><strong><span align=" & Chr(34) &
                   "right" & Chr(34) & ">Right<em>Writer</em>&trade; Support Link</span><strong></a>"
        End Get
    End Property

    ''' <summary>
    ''' Day, abbreviated month name and four-digit year; the month name follows the current culture.
    ''' </summary>
    Public Function PrintDate() As String
        Return Format(Date.Today, "dd-MMM-yyyy")
    End Function

    Public Function ClarifyCode(ByVal lineText As String, ByVal code As String) As String
        Dim result As String
        Try
            'This common region has been changed to deal with a variable length code string 
            result = String.Empty
            ' The text after the first dot is kept, so "S12. Passive voice" with code "S12"
            ' becomes "* Style: Passive voice"; with no dot, IndexOf gives -1 and the whole line
            ' is kept.
            Dim headerEnd As Integer = lineText.IndexOf(".", StringComparison.OrdinalIgnoreCase) + 1
            Dim lenR As Integer = lineText.Substring(headerEnd).Length
            result = lineText.Substring(headerEnd, lenR)

            ' Codes whose first letter is not in this list keep their text without a label; an
            ' empty code throws here, and the catch shows the error and returns lineText
            ' unchanged.
            Select Case code.Substring(0, 1)
                Case "U"
                    result = "* Usage:" & result
                Case "S"
                    result = "* Style:" & result
                Case "P"
                    result = "* Punctuation:" & result
                Case "G", "A"
                    result = "* Grammar:" & result
                Case "C"
                    result = "* Capitalization:" & result
            End Select
        Catch ex As Exception
            MessageBox.Show("lineText = " & lineText & vbCrLf & ex.Message & vbCrLf & ex.StackTrace & vbCrLf & "[" & ex.GetType.ToString & "]", Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return lineText '  Something is wrong so pass back the original.
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Strips every caret and angle bracket, so "^&lt;&lt;* S1. x *&gt;&gt;^" becomes "* S1. x *".
    ''' </summary>
    Function CleanUpCodedLine(ByVal lineText As String) As String
        lineText = lineText.Replace("^", "")
        lineText = lineText.Replace("<", "")
        lineText = lineText.Replace(">", "")
        Return lineText
    End Function

    ''' <summary>
    ''' Spins on the calling thread until the time has passed, without processing window messages,
    ''' so the UI does not respond meanwhile.
    ''' </summary>
    Public Sub Wait(ByVal timeToWait As Integer)
        Dim myWaitTime As DateTime = Now.AddMilliseconds(timeToWait)
        Do
        Loop While Date.Compare(myWaitTime, Now) > 0
    End Sub


    ' ReSharper disable once InconsistentNaming
    Private Sub RightWriterForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Makes ContinueProcessing stop after its HTML build if an analysis is still finishing.
        CanceledProcessing = True
        Refresh()
        CheckInDebug("Call UpdateStatus with 'Cleaning up'")
        UpdateStatus("Cleaning up...")
        CheckInDebug("Turn filewatcher objects off!")
        ' The watchers are turned off before DoShutdown deletes DataPath, so the deletions do not
        ' raise events.
        DataFolderMonitor.EnableRaisingEvents = False
        DataFolderFilesMonitor.EnableRaisingEvents = False

        SetWaitCursor(True)
        Refresh()
        ' The real state is saved before the window is normalised, so the next start restores
        ' maximised or minimised windows correctly.
        My.Settings.MyWindowState = WindowState
        If (WindowState = FormWindowState.Maximized) Or (WindowState = FormWindowState.Minimized) Then
            WindowState = FormWindowState.Normal
            ' Waiting and pumping messages lets the restore finish, so the size saved below is the
            ' normal window size rather than the maximised one.
            Thread.Sleep(2000)
            Application.DoEvents()
        End If
        My.Settings.MySize = ClientSize
        CheckInDebug("Save Settings...:")
        My.Settings.Save()
        'Save settings the user could have changed!
        CheckInDebug("Check why the app is closing" & vbCrLf & "Reason is :" & e.CloseReason.ToString)
        ' The branches only log the reason; none of them cancels the close.
        Select Case e.CloseReason
            Case CloseReason.WindowsShutDown, CloseReason.TaskManagerClosing
                CheckInDebug("Closing because Windows Shutdown or Taskmanager Closing!")

            Case CloseReason.UserClosing, CloseReason.ApplicationExitCall
                CheckInDebug("Closing because Application Exit Call or User Closing!")

            Case CloseReason.None, CloseReason.MdiFormClosing, CloseReason.FormOwnerClosing
                CheckInDebug("Closing because Form Owner Closing, or MDI Form Closing, or Other Reason(Unknown)!")
                e.Cancel = False
            Case Else
                CheckInDebug("Closing because Other Reason(Unknown)!")
                e.Cancel = False
        End Select
        ' Only IOException is caught, so a locked file in DataPath is logged and closing goes on.
        Try
            CheckInDebug("Call DoShutDown")
            DoShutdown()
            CheckInDebug("Back from DoShutDown")
        Catch ex As IOException
            CheckInDebug("Error:" & vbCrLf & ex.Message & vbCrLf & "[" & ex.GetType.ToString & "]")
        End Try
        CheckInDebug("Dispose of any current analysis before closing...")
        If CurAnalysisFile IsNot Nothing Then
            CurAnalysisFile.Dispose()
        End If
        CheckInDebug("Exit FormClosing event...")
    End Sub

    Private Sub RightWriterForm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

        ShowHelp()
    End Sub

    Private Sub RightWriterForm_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        ShowHelp()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub HelpToolStripButton_Click(sender As Object, e As EventArgs) Handles ReadMeToolStripMenuItem.Click, _
        HelpToolStripButton.Click
        ShowHelp()
    End Sub

    Public Sub ShowHelp()
        Try
            ' Opens the manual with whatever program is registered for PDF files; if that fails
            ' the user may open the viewer's download site.
            Process.Start(AppPath & "\RightWriter-Manual.pdf")
        Catch ex As Exception
            UpdateStatus("Action requires Adobe Acrobate to be installed!")
            If MessageBox.Show(ex.Message & vbCrLf & "Action requires adobe acrobat reader!" & vbCrLf &
                "Navigate to www.adobe.com now?", "Adobe Acrobat Reader required!" _
                , MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) =
                DialogResult.Yes Then
                Process.Start("http://www.adobe.com")
            End If
        End Try
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles AboutToolStripMenuItem.Click
        Dim AboutForm As New AboutRightWriter
        AboutForm.ShowDialog(Me)
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub OpenTextFile_Click(sender As Object, e As EventArgs) _
        Handles OpenTextFile.Click, OpenTextFileToolStripMenuItem.Click
        SetWaitCursor(True)
        UpdateStatus("open text file...")
        CanceledProcessing = False
        ' A file that opens is analysed right away through the full Analyze handler, except on
        ' 64-bit systems; a failed or declined open ends the run.
        If OpenExistingTextFile() Then
            If Not My.Application.RunningOnNT64 Then
                AnalyzeButton_Click(sender, e)
            End If
        Else
            EndAnalysis()
        End If
        UpdateStatus("Ready")
        SetWaitCursor(False)
    End Sub

    ''' <summary>
    ''' Must run before Analyze: it clears the cancel flag, disables the controls until EndAnalysis,
    ''' and makes sure DataPath exists for the engine files.
    ''' </summary>
    Public Sub PrepStart()
        CheckInDebug("CanceledProcecssing=" & CanceledProcessing.ToString & vbCrLf & "Setting to False")
        CanceledProcessing = False
        CheckInDebug("Call SetWaitCursor with True")
        SetWaitCursor(True)
        CheckInDebug("Call EnableControls with False ")
        EnableControls(False)
        StatusProgressBar.Visible = True
        CheckInDebug("Does " & DataPath & " exist?" & vbCrLf & My.Computer.FileSystem.DirectoryExists(DataPath))
        If My.Computer.FileSystem.DirectoryExists(DataPath) = False Then
            My.Computer.FileSystem.CreateDirectory(DataPath)
        End If
        CheckInDebug("Call LoadFiles")
        LoadFiles()
        CheckInDebug("Call LoadDictionaries")
        LoadDictionaries()
        CheckInDebug("Call UpdateStatus with 'Analyzing file...(please wait)'")
        UpdateStatus("Analyzing file...(please wait)")
        CheckInDebug("Set isAnalyzed to False")
        ' isAnalyzed stays False until ContinueProcessing completes a run.
        isAnalyzed = False
    End Sub

    Sub LoadFiles()
        ' The source is a relative path, so the image is read from the current working directory;
        ' the copy overwrites any earlier one, and a missing image makes PrepStart throw.
        My.Computer.FileSystem.CopyFile("ltbg.png", DataPath & "\ltbg.png", True)
    End Sub

    Public Sub LoadDictionaries()
        ' Only refreshes the analysis style label from the settings.
        SetAnalysisStyle()
    End Sub

    Public Function OpenExistingTextFile(ByVal FileName As String) As Boolean
        Try
            Dim fui As New FileInfo(FileName)
            ' The check is case-sensitive, so "notes.TXT" also asks for confirmation; answering No
            ' returns False without loading.
            If fui.Extension <> ".txt" Then
                If MessageBox.Show("File may not be a text file " & fui.Extension & vbCrLf & "Open anyway?" _
                        , Application.ProductName, MessageBoxButtons.YesNo _
                        , MessageBoxIcon.Question _
                        , MessageBoxDefaultButton.Button1, 0) <> DialogResult.Yes _
                    Then Return False
            End If
            TextToAnalyzeRTB.LoadFile(FileName, RichTextBoxStreamType.PlainText)
            TextToAnalyzeRTB.Text = InsertCarriageReturn(TextToAnalyzeRTB.Text)
            CheckInDebug(TextToAnalyze)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
