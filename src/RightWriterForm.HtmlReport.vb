' Loads text for analysis, runs spelling and Word grammar checks on it, and turns the analysis
' output into an HTML report shown in the form's browser controls. BuildAnalysisHTML drives the
' report. It first writes a head-only page. It then walks the output, splitting it into paragraphs
' and the flag lines that follow each one. For each flag it uses GetPattern to find the flagged
' phrase in the paragraph, and builds hidden and visible divs through HandleMainMatches.
' TTipTagsList and WordHighLights are created at the start of each report and set to Nothing at
' its end, so they only exist while a report is built.
Imports System
Imports System.IO
Imports System.IO.Path
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.HtmlDocument
Imports System.Windows.Forms.HtmlElement
Imports System.Security.AccessControl
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class RightWriterForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filter string for the open-file dialog; being ReadOnly, it can only be assigned in a
    ''' declaration initializer or a constructor.
    ''' </summary>
    Private ReadOnly TextFilter As String

#Region "Text to Analyze"

    ''' <summary>
    ''' Puts a CrLf after each lowercase letter followed by one or two periods and a space; for
    ''' example "end. Next" becomes "end. " &amp; vbCrLf &amp; "Next". The match is case-sensitive,
    ''' so "A. " is left alone. On any regex error it shows the exception and returns the input
    ''' unchanged.
    ''' </summary>
    Public Function InsertCarriageReturn(ByVal TextToChange As String) As String
        Try
            InsertCarriageReturn = Regex.Replace(TextToChange, "[a-z]\.{2} |[a-z]\.{1} ", AddressOf InsertIndividualCarriageReturn)
        Catch ex As Exception
            MessageBox.Show("Processing error reported in 'InsertCarriageReturn'" + vbCrLf + ex.Message +
                            vbCrLf + ex.StackTrace + vbCrLf + "[" + ex.GetType().ToString + "]", Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button1)
            InsertCarriageReturn = TextToChange
        End Try

    End Function

    ''' <summary>
    ''' Match evaluator for InsertCarriageReturn: keeps the matched text and appends the line break
    ''' after it.
    ''' </summary>
    Public Shared Function InsertIndividualCarriageReturn(m As Match) As String
        Return m.Value + vbCrLf
    End Function

    ''' <summary>
    ''' Returns False when processing was cancelled, the dialog is dismissed, or the user declines a
    ''' non-.txt file. It returns True once the text is loaded and reformatted.
    ''' </summary>
    Public Function OpenExistingTextFile() As Boolean
        If CanceledProcessing Then Exit Function
        Dim openFile As New OpenFileDialog
        openFile.Title = "Open text file"
        openFile.Filter = TextFilter
        openFile.Multiselect = False
        openFile.RestoreDirectory = True
        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The comparison is case-sensitive, so a ".TXT" file also triggers the confirmation
            ' prompt.
            If New FileInfo(openFile.FileName).Extension <> ".txt" Then
                If MessageBox.Show("File may not be a text file " & New FileInfo(openFile.FileName).Extension + vbCrLf + _
                                   "Open anyway?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0) <> DialogResult.Yes Then
                    Return False
                End If
            End If
            TextToAnalyzeRTB.LoadFile(openFile.FileName, RichTextBoxStreamType.PlainText)
            ' Text longer than 2000 characters is cut to the box's MaxLength, and a notice block
            ' is appended after it.
            If TextToAnalyzeRTB.TextLength > 2000 Then
                TextToAnalyzeRTB.Text = TextToAnalyzeRTB.Text.Substring(0, TextToAnalyzeRTB.MaxLength)
                TextToAnalyzeRTB.Text += vbCrLf + vbCrLf + "------------------------------------------" + vbCrLf + vbCrLf + "Get the full version of RightWriter 5.0 to analyze more text!" + vbCrLf + vbCrLf + "------------------------------------------"
            End If
            CheckInDebug("Length of text file is: " + CStr(TextToAnalyzeRTB.TextLength))
            ' The two reformatting steps stack: "end. Next" first becomes "end. " & vbCrLf &
            ' "Next", and the Replace then turns ". " into ". " & vbLf, giving "end. " & vbLf &
            ' vbCrLf & "Next".
            TextToAnalyzeRTB.Text = InsertCarriageReturn(TextToAnalyzeRTB.Text)
            TextToAnalyzeRTB.Text = TextToAnalyzeRTB.Text.Replace(". ", ". " & vbLf)
            CheckInDebug(TextToAnalyze)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Round-trips the text through Speller: loads it, runs the check, and writes the resulting
    ''' text back into the input box.
    ''' </summary>
    Private Sub SpellCheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpellCheckButton.Click
        UpdateStatus("Checking spelling...")
        Speller.Text = TextToAnalyze
        Speller.SpellCheck()
        TextToAnalyzeRTB.Text = Speller.Text
        RightWriterSP.Text = "Spelling checked and corrected."
    End Sub

    ''' <summary>
    ''' Starts a new Word instance on every click, copies the text into a new document, runs Word's
    ''' grammar check, and copies the document text back. Close(False) discards the document without
    ''' saving, and Quit ends the instance.
    ''' </summary>
    Private Sub RunMSWordButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunMSWordButton.Click
        UpdateStatus("Checking grammar and spelling with MS Word...")
        Dim WordApp As New Word.Application
        Dim WordDoc As Word.Document = WordApp.Documents.Add()
        WordDoc.Content.Text = TextToAnalyze
        WordDoc.CheckGrammar()
        TextToAnalyzeRTB.Text = WordDoc.Content.Text
        WordDoc.Close(False)
        WordApp.Quit()
        RightWriterSP.Text = "MS Word grammar and spelling check done."
    End Sub

    Private Sub ShowOpenFileContextMenu(ByVal pt As Point)
        OpenFileContextMenu.Show(pt)
    End Sub

    ''' <summary>
    ''' Yes/No question box captioned with the application's product name; the caller decides what
    ''' each answer means.
    ''' </summary>
    Public Function ShowMessage(ByVal message As String) As System.Windows.Forms.DialogResult
        Return MessageBox.Show(message, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1, 0, False)
    End Function

#End Region

#Region "Process Rule"

    ''' <summary>
    ''' Extracts the phrase a flag line refers to and finds it in Source. Delimiter pairs are tried
    ''' in a fixed order: ":"…"*&gt;&gt;", replace…by, should…be, after…?, ?…*&gt;&gt;, is…being,
    ''' is…correct, with…*&gt;&gt;, by…*&gt;&gt;. Each later pair is tried only while the result is
    ''' still Nothing or empty. The first non-empty capture value is returned; otherwise
    ''' String.Empty.
    ''' </summary>
    Public Function GetPattern(ByVal Source As String, ByVal m As Match) As String
        'to ignore case on search pattern, use (?i)match for match as in ignore (?i)lot should be 'many'
        CheckInDebug("Enter Get Pattern: " + vbCrLf + "Source = " + Source + vbCrLf + "m = " + m.Value + " and m.Success = " + CStr(m.Success) + vbCrLf + "Check for ':, \*>>'")
        ' Only m.Value is searched for the delimiters; Source is only where the extracted phrase
        ' is looked up.
        Dim sc As Capture = GetSearchCapture(Source, m.Value, ":", "\*>>")
        If sc Is Nothing Then
            CheckInDebug("':, \*>>', yielded nothing, Check for 'replace, by'")
            sc = GetSearchCapture(Source, m.Value, "replace", "by")
        Else
            If sc.Value = String.Empty Then
                CheckInDebug("':, \*>>' yielded empty string, check for  'replace, by'")
                sc = GetSearchCapture(Source, m.Value, "replace", "by")
            End If
            CheckInDebug("':, \*>>' yielded: " + sc?.Value)
        End If
        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "should", "be")
        Else
            If sc.Value = String.Empty Then
                sc = GetSearchCapture(Source, m.Value, "should", "be")
            End If
            CheckInDebug("SearchCapture = " + sc?.Value)
        End If
        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "after", "\?")
        Else
            If sc.Value = String.Empty Then
                sc = GetSearchCapture(Source, m.Value, "after", "\?")
            End If
            CheckInDebug("SearchCapture = " + sc?.Value)
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "\?", "\*>>")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, m.Value, "\?", "\*>>")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "is", "being")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, m.Value, "is", "being")
        End If
        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "is", "correct")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, m.Value, "is", "correct")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "with", "\*>>")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, m.Value, "with", "\*>>")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, m.Value, "by", "\*>>")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, m.Value, "by", "\*>>")
        End If

        ' Callers can rely on a non-Nothing string; "no phrase found" is reported as String.Empty.
        If sc IsNot Nothing AndAlso sc.Value <> String.Empty Then Return sc.Value Else Return String.Empty

    End Function

    ''' <summary>
    ''' Same delimiter chain as the Match overload, without debug logging, taking the flag text
    ''' directly.
    ''' </summary>
    Public Function GetPattern(ByVal Source As String, ByVal MatchValue As String) As String
        Dim sc As Capture = GetSearchCapture(Source, MatchValue, ":", "\*>>")
        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "replace", "by")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "replace", "by")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "should", "be")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "should", "be")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "after", "\?")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "after", "\?")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "\?", "\*>>")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "\?", "\*>>")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "is", "being")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "is", "being")
        End If
        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "is", "correct")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "is", "correct")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "with", "\*>>")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "with", "\*>>")
        End If

        If sc Is Nothing Then
            sc = GetSearchCapture(Source, MatchValue, "by", "\*>>")
        ElseIf sc.Value = String.Empty Then
            sc = GetSearchCapture(Source, MatchValue, "by", "\*>>")
        End If

        If sc IsNot Nothing AndAlso sc.Value <> String.Empty Then Return sc.Value Else Return String.Empty

    End Function

#End Region

#Region "Generate Html Report"

    ''' <summary>
    ''' The output text must contain the "&lt;&lt;** SUMMARY **&gt;&gt;" marker; only the text
    ''' before it is rendered. The same file under DataPath is written twice: first as a head-only
    ''' page, then as the full report, which the browser then navigates to.
    ''' </summary>
    Public Sub BuildAnalysisHTML(ByVal outputtext As String)
        TTipTagsList = New List(Of String)
        WordHighLights = New List(Of String)
        UpdateStatus("Generating Html Report...(please wait)")
        'build init html
        Dim doctext As String = "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.1//EN"" ""http://www.w3.org/TR/xhtml11/DTD/xhtml11.dtd"">"
        doctext += vbCrLf + "<html xmlns=""http://www.w3.org/1999/xhtml"">"
        doctext += vbCrLf + "<head>"
        doctext += vbCrLf + "<title>RightWriter 5.0 Analysis</title>"
        doctext += vbCrLf + "</head>"
        doctext += vbCrLf + "<body background=bg.png style=""font-family:" + My.Settings.BodyFont.Name + "; font-size: " +
            CStr(My.Settings.BodyFont.Size) + "pt;"">"
        doctext += vbCrLf + "<script src=wz_tooltip.js type=text/javascript></script>"
        doctext += vbCrLf + "<script src=tip_ballon.js type=text/javascript></script>"
        doctext += vbCrLf + "<script src=tip_centerwindow.js type=text/javascript></script>"
        ' Shows an empty page straight away. SaveAndDisplayAnalysis completes the closing tags
        ' only on its own copy, so doctext here still ends after the script tags and can keep
        ' growing.
        SaveAndDisplayAnalysis(doctext, DataPath + "\test.htm")
        'build, color code, handling sentence codes and qualifiers
        'iterate through outputtext and highlight the audit flags as we go
        UpdateStatus("Generating html Report...")
        Dim Code As String
        Dim MatchItem As RWMatchItem
        Dim mCount As Integer = 0
        Dim increment As Integer = 0
        Dim summary As String
        Dim ind As Integer
        Dim ParagraphText As String
        Dim summaryLink As HtmlElement
        ReportTabControl.SelectedTab = HTMLPage
        ind = outputtext.IndexOf("<<** SUMMARY **>>")
        outputtext = outputtext.Substring(0, ind) ' this is just the analysis document
        outputtext = DoSearchByPattern(outputtext)
        ' Leading and trailing CR, LF and spaces are removed so the loop below ends when only
        ' whitespace would remain.
        Code = outputtext.Trim(ControlChars.Cr, ControlChars.Lf, " "c)
        ParagraphText = String.Empty
        StatusProgressBar.Style = ProgressBarStyle.Marquee
        If CanceledProcessing Then Exit Sub
        Dim m As Match
        ' Each pass consumes one paragraph: the text before the next code becomes the paragraph,
        ' and that code plus any code lines right after it become its flags.
        While Code.Length > 0
            If CanceledProcessing Then Exit Sub
            m = Regex.Match(Code, AllCodesPattern)
            If m.Success Then
                mCount += 1
                MatchItem = New RWMatchItem(mCount)
                MatchItem.Paragraph = Code.Substring(0, m.Index)
                ' Codes that isIgnoredCode reports as switched off in settings are consumed from
                ' the text but never added as flags.
                If Not isIgnoredCode(GetCode(m.Value)) Then MatchItem.AddFlag(m.Value)
                Code = Code.Substring(m.Index + m.Length)
                'find other parts of this flag if there are any
                Dim lc As String() = Regex.Split(Code, vbLf, RegexOptions.CultureInvariant)
                Dim codelines As New List(Of String)
                Dim l As String
                For Each line As String In lc
                    If line.Trim.Length > 0 Then
                        If Not Regex.IsMatch(line, AllCodesPattern) Then
                            Exit For
                        Else : codelines.Add(line)
                        End If
                    End If
                Next
                lc = Nothing
                ' For each collected code line, the next code occurrence in Code is located again,
                ' and Code is cut after it, so Code stays in step with the flags already taken.
                For i As Integer = 0 To codelines.Count - 1 Step 1
                    l = codelines(i)
                    If Not Regex.IsMatch(l, AllCodesPattern, RegexOptions.CultureInvariant) Then
                        Exit For
                    Else
                        m = Regex.Match(Code, AllCodesPattern, RegexOptions.Compiled Or RegexOptions.CultureInvariant Or RegexOptions.IgnoreCase)
                        If Not isIgnoredCode(GetCode(l)) Then MatchItem.AddFlag(l)
                        Code = Code.Substring(m.Index + m.Length)
                    End If
                Next

                UpdateStatus("Generating Paragraph " + MatchItem.ParagraphID.ToString)
                If CanceledProcessing Then Exit Sub
                ' The item's default property, given the browser, produces the paragraph's markup,
                ' which is appended to the running report body.
                If ParagraphText = String.Empty Then ParagraphText = MatchItem(RightWriteBrowser) Else ParagraphText += MatchItem(RightWriteBrowser)
                For Each spFlagItem As String In MatchItem.Flags
                    ' If GetPattern returns String.Empty, the empty regex succeeds at position 0,
                    ' so such flags also take the HandleMainMatches path. Only a non-empty phrase
                    ' that is absent from the paragraph falls through to a plain span.
                    Dim mVal As Match = Regex.Match(ParagraphText, GetPattern(ParagraphText, spFlagItem), _
                              RegexOptions.CultureInvariant Or RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    ' check for the pattern of this spFlagItem, if matched
                    If mVal.Success Then

                        ' The number from EnsureUnique becomes the index passed to MakeHiddenSpan.
                        ParagraphText += vbCrLf + HandleMainMatches(spFlagItem, EnsureUnique())
                    Else
                        ParagraphText += vbCrLf + MakeSpan(spFlagItem, spFlagItem, "")
                    End If
                Next
                MatchItem = Nothing
                codelines.Clear()
            Else : Exit While
            End If
        End While
        ' Whatever follows the last code becomes the final paragraph, with no flags. A
        ' cancellation inside the loop returns before this point, leaving the head-only page as
        ' the displayed report.
        MatchItem = New RWMatchItem(Code, Nothing, mCount + 1)
        UpdateStatus("Generating Paragraph " + MatchItem.ParagraphID.ToString)
        If CanceledProcessing Then Exit Sub
        If ParagraphText = String.Empty Then ParagraphText = MatchItem(RightWriteBrowser) Else ParagraphText += MatchItem(RightWriteBrowser)
        'now add the lists
        UpdateStatus("Building Analysis Report...")
        If CanceledProcessing Then Exit Sub
        UpdateStatus("Adding Flags...")
        summary = String.Empty
        'Add TTips audit lists
        For Each tt As String In TTipTagsList
            If CanceledProcessing Then Exit Sub
            If summary = String.Empty Then summary = tt Else summary += vbCrLf + tt
            ' Static keeps flagCount across calls, so the number in the status text continues from
            ' earlier reports rather than restarting at 1.
            Static flagCount As Integer = 0
            flagCount += 1
            UpdateStatus("Adding flags (" + CStr(flagCount) + ")...")
        Next
        UpdateStatus("Building document body...")
        doctext += summary + vbCrLf + ParagraphText
        'append an "open summary" link
        summaryLink = AppendText("See summary page for analysis summary", "a", String.Empty, String.Empty)
        summaryLink.SetAttribute("href", "#ShowSummary")
        doctext += vbCrLf + "<br />" + summaryLink.OuterHtml
        doctext += vbCrLf + "<hr />"
        Dim last As HtmlElement
        last = AppendText(String.Empty, "P", String.Empty, String.Empty)
        ' Assigning OuterHtml replaces the paragraph's markup with the completion line, which
        ' carries today's date in "MMM dd yyyy" format and the chosen analysis style.
        last.OuterHtml = "Right<em>Writer</em> Analysis Completed " + Format(DateTime.Today, "MMM dd yyyy") + " using " + AnalysisStyle.Text + " Analysis Method"
        doctext += last.OuterHtml
        doctext += vbCrLf + "<br />" + AppendText(My.Settings.DisclaimerText, "P", String.Empty, GetCodeStyle("disclaimer")).OuterHtml
        doctext += vbCrLf + "</body>"
        doctext += vbCrLf + "</html>"
        UpdateStatus("Creating html file...")
        ' Writes the finished report over the earlier head-only file and into the browser, then
        ' navigates to the saved file.
        SaveAndDisplayAnalysis(doctext, DataPath + "\test.htm")
        CheckInDebug("Done building Analysis html, navigating!")

        RightWriteBrowser.Navigate(DataPath + "\test.htm")
        CheckInDebug("Does external ie explorer show up?")
        ' Dropping both lists means anything that uses them after the report is built must not
        ' expect them to exist.
        TTipTagsList = Nothing
        WordHighLights = Nothing

    End Sub

    ''' <summary>
    ''' Returns a pseudo-random integer from 1 to 31999: Rnd is in [0,1), so 31999*Rnd()+1 lies in
    ''' [1,32000) and Int truncates it. Randomize reseeds from the timer on each call.
    ''' </summary>
    Public Function EnsureUnique() As Integer
        Randomize()
        Return Int((31999 * Rnd()) + 1)
    End Function

    ''' <summary>
    ''' For each "open…close" match in MatchValue, it takes the text between the first open and the
    ''' first close inside that match. Spaces and then quotes are trimmed, and the first match of
    ''' that text in SearchString is returned. For example, replace "alot" by "a lot" with open
    ''' "replace" and close "by" yields alot. Any exception, or no match, gives Nothing.
    ''' </summary>
    Public Function GetSearchCapture(ByVal SearchString As String, ByVal MatchValue As String, ByVal open As String, ByVal close As String) As Capture
        Try
            ' ".*" is greedy and does not cross line breaks, so one match runs from an open to the
            ' last close on the same line.
            For Each m As Match In DoSearch(MatchValue, open + ".*" + close)
                Dim c As Capture = DoSearch(m.Value, open)(0).Captures(0)
                Dim c2 As Capture = DoSearch(m.Value, close)(0).Captures(0)
                Dim sVal As String = m.Value.Substring(c.Index + c.Length, c2.Index - (c.Index + c.Length)).Trim(" "c)
                ' The extracted phrase is used as a regex pattern itself, so any regex characters
                ' in it act as operators.
                For Each mr As Match In DoSearch(SearchString, sVal.Trim(""""c))
                    Return mr.Captures(0)
                Next
            Next
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps a flag code to its ignore setting: S1 to IgnorePassiveVoice, S3 to IgnoreLongSentence.
    ''' Every other code is never ignored.
    ''' </summary>
    Public Function isIgnoredCode(ByVal Code As String) As Boolean
        Select Case Code
            Case "S1" : Return My.Settings.IgnorePassiveVoice
            Case "S3" : Return My.Settings.IgnoreLongSentence
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Overwrites the file at path (append is False), adding "&lt;/body&gt;" and "&lt;/html&gt;"
    ''' only to this local copy when they are missing. It then writes the same markup into the
    ''' report browser. Browser write errors are ignored, and the form is refreshed either way.
    ''' </summary>
    Public Sub SaveAndDisplayAnalysis(ByVal doctext As String, ByVal path As String)
        Dim sw As New StreamWriter(path, False)
        If Not doctext.Contains("</body>") Then doctext += vbCrLf + "</body>"
        If Not doctext.Contains("</html>") Then doctext += vbCrLf + "</html>"
        sw.Write(doctext)
        sw.Flush()
        sw.Close()
        UpdateStatus("Loading Analysis Data...")
        Try
            RightWriteBrowser.Document.Write(doctext)
        Catch ex As Exception
        Finally
            Me.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' Same save-and-show sequence as SaveAndDisplayAnalysis, but the markup goes to
    ''' ResultsBrowser.
    ''' </summary>
    Public Sub SaveAndDisplaySummary(ByVal doctext As String, ByVal path As String)
        Dim sw As New StreamWriter(path, False)
        If Not doctext.Contains("</body>") Then doctext += vbCrLf + "</body>"
        If Not doctext.Contains("</html>") Then doctext += vbCrLf + "</html>"
        sw.Write(doctext)
        sw.Flush()
        sw.Close()
        UpdateStatus("Loading Summary Data...")
        Try
            ResultsBrowser.Document.Write(doctext)
        Catch ex As Exception
        Finally
            Me.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites the file with the text as given, with no closing tags added, then calls Wait(600)
    ''' before returning.
    ''' </summary>
    Public Sub SaveAnalysisPart(ByVal doctext As String, ByVal path As String)
        Dim sw As New StreamWriter(path, False)
        sw.Write(doctext)
        sw.Flush()
        sw.Close()
        Wait(600)
    End Sub
#Region "span management functions"
    ''' <summary>
    ''' Builds two pieces of markup. One is a hidden div holding the hidden span for the flag. The
    ''' other is a div styled by the flag's code, containing a span that carries the clarified flag
    ''' text and the hidden span's Id, linking the two. Flags containing "SUMMARY" are passed
    ''' through unchanged.
    ''' </summary>
    Public Function HandleMainMatches(ByVal mValue As String, ByVal mIndex As Integer) As String
        If mValue.Contains("SUMMARY") Then Return mValue
        Dim ContextDiv As HtmlElement = RightWriteBrowser.Document.CreateElement("DIV")
        ContextDiv.Style = "display:none"
        Dim hiddenSpan As HtmlElement = MakeHiddenSpan(mValue, mIndex)
        ContextDiv.InnerHtml = hiddenSpan.OuterHtml
        Dim clarifyDiv As HtmlElement = AppendText(String.Empty, "DIV", String.Empty, GetCodeStyle(GetCode(mValue)))
        clarifyDiv.InnerHtml = MakeSpan(mValue, ClarifyCode(CleanUpCodedLine(mValue), GetCode(mValue)), hiddenSpan.Id)
        Return ContextDiv.OuterHtml + vbCrLf + clarifyDiv.OuterHtml

    End Function

    ''' <summary>
    ''' Same output as the string overload, but it also moves the progress bar to m.Index. That
    ''' index must lie within the bar's Minimum to Maximum range, or setting Value throws.
    ''' </summary>
    Public Function HandleMainMatches(ByVal m As Match) As String
        If m.Value.Contains("SUMMARY") Then Return m.Value
        Dim ContextDiv As HtmlElement = RightWriteBrowser.Document.CreateElement("DIV")
        ContextDiv.Style = "display:none"
        Dim hiddenSpan As HtmlElement = MakeHiddenSpan(m.Value, m.Index)
        ContextDiv.InnerHtml = hiddenSpan.OuterHtml
        Dim clarifyDiv As HtmlElement = AppendText(String.Empty, "DIV", String.Empty, GetCodeStyle(GetCode(m.Value)))
        clarifyDiv.InnerHtml = MakeSpan(m.Value, ClarifyCode(CleanUpCodedLine(m.Value), GetCode(m.Value)), hiddenSpan.Id)
        StatusProgressBar.Value = m.Index
        Return ContextDiv.OuterHtml + vbCrLf + clarifyDiv.OuterHtml

    End Function

#End Region

    ''' <summary>
    ''' A flag counts as good when a phrase can be extracted from it by GetPattern and it contains
    ''' none of the three sentence-level phrases. And does not short-circuit, so GetPattern always
    ''' runs.
    ''' </summary>
    Public Function IsGoodMatch(ByVal flag As String) As Boolean
        Return (GetPattern(flag, flag) <> String.Empty And Not flag.Contains("LONG SENTENCE") And _
           Not flag.Contains("IS SENTENCE TOO DIFFICULT") And Not flag.Contains("SPLIT INTO 2 SENTENCES"))
    End Function

    ''' <summary>
    ''' Determine if the phrase contains any html
    ''' </summary>
    ''' <param name="phrase">string: the string to test</param>
    ''' <returns>Boolean.</returns>
    ''' <remarks>This is only a temporary work around to a problem
    ''' with dup paragraphs. We just make sure the string doesn't contain
    ''' sub spans, if it does, it's a dup.</remarks>
    Public Function ContainsHtml(ByVal phrase As String) As Boolean
        ' True when a "<" is followed later on the same line by "/", for example "<b>x</b>". Text
        ' such as "a/b" without "<" is false.
        ContainsHtml = Regex.IsMatch(phrase, "<.*/.*")
    End Function

    ''' <summary>
    ''' anch increases on every call, including the ones that return the text unchanged, so the
    ''' "paraN" ids can skip numbers. Each overload keeps its own Static counter.
    ''' </summary>
    Public Function MarkParagraphMatches(ByVal m As Match) As String
        Static anch As Integer = 0
        anch += 1
        If ContainsHtml(m.Value) Then
            Return m.Value
        ElseIf m.Value.Trim(" "c, ControlChars.Cr, ControlChars.Lf) = String.Empty Then
            Return m.Value
        Else
            Return AppendText(m.Value, "P", "para" + CStr(anch), GetCodeStyle("paragraph")).OuterHtml
        End If
    End Function

    ''' <summary>
    ''' Whitespace-only input is returned as is; anything else is wrapped in a paragraph element
    ''' with a "paraN" id and the paragraph style.
    ''' </summary>
    Public Function MarkParagraphMatches(ByVal MatchValue As String) As String
        Static anch As Integer = 0
        anch += 1
        If MatchValue.Trim(" "c, ControlChars.Cr, ControlChars.Lf) = String.Empty Then Return MatchValue
        Return AppendText(MatchValue, "P", "para" + CStr(anch), GetCodeStyle("paragraph")).OuterHtml
    End Function

    ''' <summary>
    ''' Every message except "ready" (in any case) gets "...(working)" appended before it is shown
    ''' in the status panel.
    ''' </summary>
    Private Sub UpdateStatus(ByVal message As String)
        Try
            If message.ToLower <> "ready" Then message += "...(working)"
            RightWriterSP.Text = message
            Me.Refresh()
            ' Lets Stop (or Esc) be pressed while a report is built.
            My.Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show(ex.Message + vbCrLf + ex.StackTrace + vbCrLf + "[" + ex.GetType().ToString + "]", Me.Text, _
               MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#End Region

End Class
