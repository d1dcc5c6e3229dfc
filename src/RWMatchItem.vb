' Turns one paragraph and its checker flags into an HTML fragment for a WebBrowser, with flagged
' words shown as colored spans that carry hidden tooltip text. Flags are sorted as they are added:
' a flag whose suggested words are found in the paragraph (GetPattern, then GetSearchCapture, then
' DoSearch) goes to the main list, and every other flag goes to the info list. Reading Html loads
' the code descriptions and grammar rules from XML beside the executable and stores the browser.
' HighlightWords then wraps the paragraph, marks links, wraps each main-list phrase through
' MakeSpan and puts the collected hidden tooltip blocks in front. The code lookups need XmlMsgBs,
' and the elements need BrowserObj, so they only work after Html has set both.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml
Imports System.Drawing.Image

Imports System.Text.RegularExpressions

''' <summary>
''' One instance holds one paragraph, its two flag lists and the lookup state that Html refreshes
''' each time it is read.
''' </summary>
Public Class RWMatchItem

#Region "Initialization"
    Private ReadOnly AllCodesPattern As String = ("(.*\^*<{2}\*..*>>\^*.*|.*<{2}\*..*>{2}.*)")
    ''' <summary>
    ''' The dots between the word runs are unescaped, so they match any character, and the trailing
    ''' .* runs to the end of the line. MarkHtmlAddress cuts the link back down to its first word.
    ''' </summary>
    Private ReadOnly HtmlAddresses As String = ("http://[\w]+.[\w]+.[\w]+.[\w]+.[\w].*")
    ''' <summary>
    ''' The dots here are unescaped as well, so they match any character. The whole match becomes
    ''' both the mailto target and the link text.
    ''' </summary>
    Private ReadOnly EmailAddresses As String = ("([\w]+@[\w]+.[\w]...{3,4})")

    Private itemString As String = String.Empty
    ''' <summary>
    ''' Holds flags whose suggested words were found in the paragraph. Only these are highlighted.
    ''' </summary>
    Private itemFlagList As List(Of String)
    ''' <summary>
    ''' Holds flags with no findable words, including the sentence-level ones. They are returned by
    ''' Flags but never highlighted.
    ''' </summary>
    Private itemInfoFlagList As List(Of String)
    ''' <summary>
    ''' Goes into element names and tooltip ids ("para" &amp; id), so it should be unique per
    ''' paragraph on the page.
    ''' </summary>
    Private paraID As Integer = (-1)
    ''' <summary>
    ''' Set by Html before MakeHtml runs. AppendText, MakeSpan and MakeHiddenSpan create their
    ''' elements through this browser's Document.
    ''' </summary>
    Private BrowserObj As WebBrowser
    Private ReadOnly AppPath As String = System.Windows.Forms.Application.StartupPath
    Private ReadOnly DataPath As String = "C:\Rw5-Tmp"
    ''' <summary>
    ''' Both files are read again from the startup folder on every read of Html.
    ''' </summary>
    Private ReadOnly xmlCodeFile As String = (AppPath & "\CodeDescriptions.xml")
    Private ReadOnly xmlRulesFile As String = (AppPath & "\GrammarRules.xml")

    ''' <summary>
    ''' Holds the "Codes" table. Lookups key on a CodeID column and read the type from column 1 and
    ''' the description from column 2.
    ''' </summary>
    Private XmlMsgDs As DataSet = Nothing
    Private XmlMsgBs As BindingSource = Nothing
    ''' <summary>
    ''' Shared result buffer that each code lookup overwrites, so its contents only reflect the most
    ''' recent lookup.
    ''' </summary>
    Private CodeRow As DataRow() = New DataRow(-1) {}

    Private XmlRulesDs As DataSet = Nothing
    Private XmlRulesBs As BindingSource = Nothing
    Private PatternRow As DataRow() = New DataRow(-1) {}

    ''' <summary>
    ''' Rebuilt for each HighlightWords run. MakeSpan appends one hidden tooltip DIV per highlighted
    ''' flag.
    ''' </summary>
    Private ttips As List(Of String) = Nothing
#End Region

#Region "Properties"

    Public ReadOnly Property ParagraphID() As Integer
        Get
            Return paraID
        End Get
    End Property

    ''' <summary>
    ''' Changing the text does not re-sort flags that were already added; they stay classified
    ''' against the old text.
    ''' </summary>
    Public Property Paragraph() As String
        Get
            Return itemString
        End Get
        Set(ByVal value As String)
            itemString = value
        End Set
    End Property

    Public Function MarkHtmlAddress(ByVal addressMatch As System.Text.RegularExpressions.Match) As String
        Dim link As String = addressMatch.Value.Split(New Char() {" "c})(0)
        Dim address As String = link.Split(New Char() {"<"c})(0)
        ' address is a prefix of the match, so this Substring stays in range.
        Dim rest As String = addressMatch.Value.Substring(address.Length)
        Return "<a href=" & """" & address & """" & ">" & address & "</a>" + rest
    End Function

    ''' <summary>
    ''' Uses the whole match both as the mailto target and as the visible text.
    ''' </summary>
    Public Function MarkEmailAddress(ByVal EmailAddressMatch As System.Text.RegularExpressions.Match) As String
        Dim NewTag As String = "<a href=" & """" & "mailto:" & EmailAddressMatch.Value & """" & ">" & EmailAddressMatch.Value & "</a>"
        Return NewTag
    End Function

    ''' <summary>
    ''' Builds a new list on each call, with main flags first and info flags after, so changes the
    ''' caller makes to it do not touch the item.
    ''' </summary>
    Public ReadOnly Property Flags() As List(Of String)
        Get
            Dim retval As List(Of String) = New List(Of String)()
            For Each flag As String In Me.itemFlagList
                retval.Add(flag)
            Next
            For Each flag As String In Me.itemInfoFlagList
                retval.Add(flag)
            Next
            Return retval
        End Get
    End Property

    ''' <summary>
    ''' Returns the flag's index in the main list, for example 0 for the first matching flag, or -1
    ''' when the flag went to the info list.
    ''' </summary>
    Public Function AddFlag(ByVal flag As String) As Integer
        If IsGoodMatch(flag) Then
            itemFlagList.Add(flag)
            Return (itemFlagList.Count - 1)
        Else
            itemInfoFlagList.Add(flag)
            Return (-1)
        End If
    End Function

    ''' <summary>
    ''' Sorts the flag the same way as AddFlag, but reports the flag text itself, or an empty string
    ''' for an info flag.
    ''' </summary>
    Public Function AddFlagS(ByVal flag As String) As String
        If IsGoodMatch(flag) Then
            itemFlagList.Add(flag)
            Return flag
        Else
            itemInfoFlagList.Add(flag)
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Tests against the current paragraph text. A flag containing one of the three sentence-level
    ''' phrases is never a good match.
    ''' </summary>
    Public Function IsGoodMatch(ByVal flag As String) As Boolean
        Return GetPattern(itemString, flag) <> ""
    End Function


#End Region

#Region "Constructors"
    ''' <summary>
    ''' Starts with an empty paragraph, so flags added before Paragraph is set are tested against
    ''' empty text.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        itemFlagList = New List(Of String)()
        itemInfoFlagList = New List(Of String)()
        paraID = id
    End Sub

    ''' <summary>
    ''' Create a new match item
    ''' </summary>
    ''' <param name="paragraph">text to match or highlight</param>
    ''' <param name="flags">a string array of highlight matches</param>
    ''' <param name="id">an integer ID for the item. Should be the paragraph position in the document</param>
    ''' <remarks>The ParagraphID is an integer whom value should reflect the position of the string within the document. It is used to uniquly identify all objects (paragraphs, tooltips, etc) on the web page so it is possible to reference web page objects to maipulate object properties.</remarks>
    Public Sub New(ByVal paragraph As String, ByVal flags As List(Of String), ByVal id As Integer)
        itemFlagList = New List(Of String)()
        itemInfoFlagList = New List(Of String)()
        ' Must be assigned before the loop, because AddFlag classifies each flag against this
        ' text.
        itemString = paragraph
        paraID = id
        ' A Nothing list leaves both flag lists empty.
        If (flags IsNot Nothing) Then
            For Each flgStr As String In flags
                AddFlag(flgStr)
            Next
        End If
    End Sub

#End Region

#Region "Get Text Methods"


    Public Function GetPattern(ByVal Source As String, ByVal MatchValue As String) As String

        ' These checks are case-sensitive, unlike the regex searches. Sentence-level flags name no
        ' words to mark, so they always yield an empty result.
        If MatchValue.Contains("LONG SENTENCE") Then
            Return String.Empty
        End If
        If MatchValue.Contains("IS SENTENCE TOO DIFFICULT") Then
            Return String.Empty
        End If
        If MatchValue.Contains("SPLIT INTO 2 SENTENCES") Then
            Return String.Empty
        End If

        ' Each later step runs only when the earlier ones gave Nothing or an empty capture, so the
        ' order of the pairs sets their priority.
        Dim capBeginReplaceBy As Capture = GetSearchCapture(Source, MatchValue, ":", "\*>>")
        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "replace", "by")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "replace", "by")
            End If
        End If


        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "should", "be")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "should", "be")
            End If
        End If


        If capBeginReplaceBy Is Nothing Then
            ' The escaped "\?" matches a literal question mark, both here and in the next pair.
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "after", "\?")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "after", "\?")
            End If
        End If

        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "\?", "\*>>")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "\?", "\*>>")
            End If
        End If

        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "is", "being")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "is", "being")
            End If
        End If

        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "is", "correct")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "is", "correct")
            End If
        End If

        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "with", "\*>>")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "with", "\*>>")
            End If
        End If

        If capBeginReplaceBy Is Nothing Then
            capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "by", "\*>>")
        Else
            If capBeginReplaceBy.Value = String.Empty Then
                capBeginReplaceBy = GetSearchCapture(Source, MatchValue, "by", "\*>>")
            End If
        End If

        If capBeginReplaceBy Is Nothing Then
            Return String.Empty
        Else
            Return capBeginReplaceBy.Value
        End If
    End Function

    ''' <summary>
    ''' The search is case-insensitive and Multiline. An invalid pattern or another failure gives
    ''' Nothing instead of throwing.
    ''' </summary>
    Public Function DoSearch(ByVal stringtotest As String, ByVal pattern As String) As MatchCollection
        Try
            Return System.Text.RegularExpressions.Regex.Matches(stringtotest, pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Compiled Or System.Text.RegularExpressions.RegexOptions.Multiline)
        Catch ex As Exception
            Console.WriteLine("Nothing returned from DoSearch()")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Given a string and two tokens, returns the last characters between the open and close tokens
    ''' </summary>
    ''' <param name="SearchString">The string to search</param>
    ''' <param name="MatchValue">The pattern to find within the string</param>
    ''' <param name="open">String or Char that marks the beginning of the substring</param>
    ''' <param name="close">String or Char that marks the end of the substring</param>
    ''' <returns>System.Text.RegularExpressions.MatchCollection</returns>
    ''' <remarks>This routine is intended to extract the correct from within the string that contains the search pattern for the match</remarks>
    Public Function GetSearchCapture(ByVal SearchString As String, ByVal MatchValue As String, ByVal open As String, ByVal close As String) As Capture
        ' open.*close is greedy, so each larger match runs from the first open token to the last
        ' close token on a line. The words searched for lie between the first open and first close
        ' tokens inside it. If DoSearch returns Nothing, the For Each throws and the Catch returns
        ' Nothing.
        Try
            ' value should contain a pattern something like the following string (:*>> or: replace "word" by "other" )
            ' so we should have a first position of a colon, a last position of an asterisk or an end char 
            ' After the colon should be the pattern to search for may contain the word replace and end with by

            For Each LargerMatch As Match In DoSearch(MatchValue, open & ".*" & close) ' Returns the string between the undicators (colon and asterisk & greater-than sign ':...*>>')
                ' If the first close token ends before the open token does, the length below is
                ' negative and Substring throws. The Catch turns that into Nothing.
                Dim opncap As Capture = DoSearch(LargerMatch.Value, open)(0).Captures(0)
                Dim clsCap As Capture = DoSearch(LargerMatch.Value, close)(0).Captures(0)
                Dim between As String = LargerMatch.Value.Substring(opncap.Index + opncap.Length, clsCap.Index - (opncap.Index + opncap.Length))
                ' Spaces are trimmed here and the surrounding quotes just below, so '"teh"'
                ' becomes teh. The result is escaped, so it is searched as literal text.
                Dim words As String = between.Trim(New Char() {" "c})

                ' Have the substring - cycle thru the search and get the first one found (if find the cap, do not check anymore)
                For Each sm As Match In DoSearch(SearchString, Regex.Escape(words.Trim(New Char() {""""c})))
                    ' Returns at the first hit in SearchString. A later larger match is tried only
                    ' when this one finds nothing.
                    Return sm.Captures(0)
                Next
            Next
        Catch ex As Exception
            ' do nothing - the return value is nothing
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The XML loading sits outside the Try, so a missing or unreadable file throws to the caller.
    ''' A failure while building the HTML shows a message box and returns an empty string.
    ''' </summary>
    Default Public ReadOnly Property Html(ByVal Browser As WebBrowser) As String
        Get
            XmlMsgDs = New DataSet()
            XmlMsgDs.ReadXml(xmlCodeFile)
            XmlMsgBs = New BindingSource(XmlMsgDs, "Codes")
            XmlRulesDs = New DataSet()
            XmlRulesDs.ReadXml(xmlRulesFile)
            XmlRulesBs = New BindingSource(XmlRulesDs, "Rules")
            BrowserObj = Browser
            Dim retStr As String = String.Empty
            Try
                retStr = MakeHtml()
            Catch ex As Exception
                MessageBox.Show("Error generating HTML:" & vbCrLf & "Paragraph " & Me.paraID & " :" & vbCrLf & Me.Paragraph & vbCrLf & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, "RWMAtchItem::Html")
            End Try
            Return retStr
        End Get
    End Property

    Private Function MakeHtml() As String
        Return HighlightWords()
    End Function

    ''' <summary>
    ''' Creates an element in the browser's document without inserting it; callers use its
    ''' OuterHtml. An empty id, style or text is left unset. Returns Nothing when the browser has no
    ''' document.
    ''' </summary>
    Private Function AppendText(ByVal Text As String, ByVal elementType As String, ByVal elementID As String, ByVal elementStyle As String) As HtmlElement
        Dim browser As WebBrowser = BrowserObj
        If Not browser.Document Is Nothing Then
            Dim doc As HtmlDocument = browser.Document
            Dim myElement As HtmlElement = doc.CreateElement(elementType)
            If elementID <> String.Empty Then
                myElement.Name = elementID
            End If
            If elementStyle <> String.Empty Then
                myElement.Style = elementStyle
            End If
            If Text <> String.Empty Then
                myElement.InnerText = Text
            End If
            Return myElement
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' An empty code becomes "O", which matches none of the named codes and gets the default color.
    ''' Every code other than "paragraph" and "disclaimer" gets bold colored text with a pointer
    ''' cursor.
    ''' </summary>
    Private Function GetCodeStyle(ByVal code As String) As String
        If code = "" Then
            code = "O"
        End If
        If code = "paragraph" Then
            Return "background-color: " & System.Drawing.ColorTranslator.ToHtml(My.Settings.Paragraph_Background)
        End If
        If code = "disclaimer" Then
            Return "background-color: white; text-effect:flash"
        Else
            Return "color: " & GetColor(code) & ";font-weight: bold;cursor:pointer;"
        End If
    End Function

    ''' <summary>
    ''' GetCode yields only letters and digits, so the quoted filter value cannot break the filter
    ''' expression. When no row matches, "Unknown Reason" is returned.
    ''' </summary>
    Private Function GetCodeType(ByVal ValueWithCode As String) As String
        Dim codeid As String = GetCode(ValueWithCode)
        XmlMsgBs.Filter = "CodeID='" & codeid & "'"
        Dim retval As String = String.Empty
        CodeRow = CType(XmlMsgBs.DataSource, DataSet).Tables(0).Select(XmlMsgBs.Filter)
        If CodeRow.Length = 0 Then
            retval = "Unknown Reason"
        Else
            retval = CodeRow(0)(1).ToString()
        End If
        Return retval
    End Function


    Private Function GetCodeDescription(ByVal valuewithcode As String) As String
        Dim codeid As String = GetCode(valuewithcode)
        XmlMsgBs.Filter = "CodeID='" & codeid & "'"
        CodeRow = CType(XmlMsgBs.DataSource, DataSet).Tables(0).Select(XmlMsgBs.Filter)
        Dim retval As String = String.Empty
        If CodeRow.Length = 0 Then
            retval = "No Description for " & codeid & vbTab & valuewithcode
        Else
            retval = CodeRow(0)(2).ToString()
        End If
        Return retval
    End Function

    ''' <summary>
    ''' The exact codes are checked before the first-letter switch, so "ST" gets the strength color
    ''' rather than the StyleColor that its "S" would select. "G12" goes to GrammarColor. The "O"
    ''' default keeps Substring(0, 1) away from an empty string.
    ''' </summary>
    Private Function GetColor(ByVal code As String) As String
        If code = "" Then
            code = "O"
        End If
        If code = "FK" Then
            Return System.Drawing.ColorTranslator.ToHtml(My.Settings.Flesh_Kincaid_BackColor)
        End If
        If code = "FOG" Then
            Return System.Drawing.ColorTranslator.ToHtml(My.Settings.Fog_BackColor)
        End If
        If code = "JAR" Then
            Return System.Drawing.ColorTranslator.ToHtml(My.Settings.Jargon_Index_BackBolor)
        End If
        If code = "ST" Then
            Return System.Drawing.ColorTranslator.ToHtml(My.Settings.Relative_Strength_BackColor)
        End If
        Select Case (code.Substring(0, 1))
            Case "S"
                Return System.Drawing.ColorTranslator.ToHtml(My.Settings.StyleColor)
            Case "P"
                Return System.Drawing.ColorTranslator.ToHtml(My.Settings.PunctuationColor)
            Case "G", "A"
                Return System.Drawing.ColorTranslator.ToHtml(My.Settings.GrammarColor)
            Case "U"
                Return System.Drawing.ColorTranslator.ToHtml(My.Settings.UsageColor)
            Case "C"
                Return System.Drawing.ColorTranslator.ToHtml(My.Settings.CapitalizationColor)
            Case "D"
                Return System.Drawing.ColorTranslator.ToHtml(My.Settings.Descriptive_Index_BackColor)
        End Select
        Return System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.BlanchedAlmond)
    End Function

    ''' <summary>
    ''' The match is case-sensitive. Example: "G12. Replace..." matches "G12." by the first
    ''' alternative and becomes "G12"; "FK10" matches the second alternative. No match gives an
    ''' empty string.
    ''' </summary>
    Private Function GetCode(ByVal value As String) As String
        Dim rxcode As String = "[SPUGC]{1}[0-9]*\.|[A-Z]*[0-9]{2}"
        Dim m As Match = Regex.Match(value, rxcode)
        Dim output As String = m.Value
        Return output.Split(New Char() {"."c})(0)
    End Function

    ''' <summary>
    ''' Records a hidden tooltip DIV in ttips and returns a visible span whose mouse handlers pass
    ''' elementID and the code type to TagToTip.
    ''' </summary>
    Private Function MakeSpan(ByVal ValueWithCode As String, ByVal ValueToWrap As String, ByVal elementID As String) As String
        Dim title As String
        Dim tttext As HtmlElement = BrowserObj.Document.CreateElement("DIV")
        tttext.Style = "display:none"
        Dim ttspan As HtmlElement = MakeHiddenSpan(ValueWithCode, elementID)
        ' Nests the description span inside a display:none DIV, so it stays hidden until the
        ' tooltip script shows it.
        tttext.InnerHtml = ttspan.OuterHtml
        ttips.Add(tttext.OuterHtml)
        Dim myspan As HtmlElement
        Dim style As String
        style = GetCodeStyle(GetCode(ValueWithCode))
        myspan = BrowserObj.Document.CreateElement("SPAN")
        myspan.Style = style
        ' Apostrophes are replaced so the title cannot end the single-quoted JavaScript argument
        ' early.
        title = GetCodeType(ValueWithCode).Replace("'", "&#8217;")
        myspan.SetAttribute("onmouseover", "TagToTip('" & elementID & "',WIDTH,'-350',TITLE,'" & title & "')")
        myspan.SetAttribute("onmouseout", "UnTip()")

        ' InnerText encodes the wrapped words as text rather than markup.
        myspan.InnerText = ValueToWrap
        Return myspan.OuterHtml
    End Function

    ''' <summary>
    ''' Gives the span the id that MakeSpan's handler passes to TagToTip. The description goes in as
    ''' InnerHtml, so any markup in it renders.
    ''' </summary>
    Public Function MakeHiddenSpan(ByVal ValueWithCode As String, ByVal TagIDNumber As String) As HtmlElement
        Dim codeid As String = GetCode(ValueWithCode)
        XmlMsgBs.Filter = "CodeID='" & codeid & "'"
        CodeRow = CType(XmlMsgBs.DataSource, DataSet).Tables(0).Select(XmlMsgBs.Filter)
        Dim CodeDesc As String = String.Empty
        If CodeRow.Length = 0 Then
            CodeDesc = "No Description available!"
        Else
            CodeDesc = CodeRow(0)(2).ToString().Normalize()
        End If
        Dim myspan As HtmlElement = BrowserObj.Document.CreateElement("SPAN")
        myspan.Id = TagIDNumber
        myspan.Style = GetCodeStyle(codeid) & ";DISPLAY:none"
        myspan.InnerHtml = CodeDesc
        Return myspan

    End Function

    ''' <summary>
    ''' Text that is only spaces and line breaks is returned without a P wrapper. Otherwise the P
    ''' gets the name "para" &amp; paraID and the paragraph background.
    ''' </summary>
    Public Function MarkParagraph(ByVal MatchValue As String) As String
        If MatchValue.Trim(New Char() {" "c, ControlChars.Cr, ControlChars.Lf}) = String.Empty Then
            Return MatchValue
        End If
        Return AppendText(MatchValue, "P", "para" & paraID, GetCodeStyle("paragraph")).OuterHtml()
    End Function

    ''' <summary>
    ''' Order matters: the paragraph is wrapped first, then links, then flags. Each step runs
    ''' over the HTML built so far; flags mark only the text outside tags.
    ''' </summary>
    Private Function HighlightWords() As String

        Dim output As String

        output = MarkParagraph(itemString)
        ' The link steps run over the HTML produced by MarkParagraph and only when their settings
        ' are on.
        If My.Settings.RecognizeURLS Then
            output = Regex.Replace(output, HtmlAddresses, New MatchEvaluator(AddressOf MarkHtmlAddress))
        End If
        If My.Settings.DetectEmailAddresses Then
            output = Regex.Replace(output, EmailAddresses, New MatchEvaluator(AddressOf MarkEmailAddress))
        End If

        ' Counts every flag, skipped ones included, so each tooltip id follows the flag's
        ' position; the third flag with paraID 5 gets "para5ttip3".
        Dim cnt As Integer = 0
        ttips = New List(Of String)
        For Each flg As String In itemFlagList
            cnt += 1

            ' *** wrap all flagged words in the right type of span tag for html
            Dim pattern As String = GetPattern(output, flg)
            ' Patterns come from the HTML built so far, not from itemString. HANGING flags and
            ' one-character patterns are never wrapped.
            If (Not flg.Contains("HANGING") And pattern <> String.Empty And pattern.Length > 1) Then
                ' Every occurrence of the words outside a tag is replaced by the same span, so
                ' repeated words share one tooltip id.
                output = Regex.Replace(output, Regex.Escape(pattern) & "(?![^<>]*>)", MakeSpan(flg, pattern, "para" & paraID & "ttip" & cnt))
            End If
        Next

        ' *** add toopip information to the paragraph for this item
        For Each ts As String In ttips
            ' Each block is put in front of what came before, so the blocks end up in reverse flag
            ' order, all ahead of the paragraph.
            output = ts & vbCrLf & output
        Next

        Return output
    End Function

#End Region

End Class
