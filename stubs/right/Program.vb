' right.exe: a plain stand-in for the outside RightWriter analysis engine, a host program that
' cannot be had. Called by the form as "right.exe test.txt test.out /B" in its DataPath.
' It reads the input (UTF-8), parts it into paragraphs at blank lines and writes, for each
' paragraph, its text on one line followed by one "<<* CODE. MESSAGE *>>" line per finding, then
' "<<** SUMMARY **>>" and the summary figures as "Label: value" lines (UTF-8, CRLF).
' Every finding is computed from the text. Codes: S1 passive voice, S3 long sentence,
' G1 doubled word, C1 lower-case sentence start (described in src/CodeDescriptions.xml).
Module Program
    Const LongSentence As Integer = 30
    Const WordPattern As String = "[\p{L}\p{N}]+(?:['’-][\p{L}\p{N}]+)*"
    Const PassivePattern As String = "\b(?:am|is|are|was|were|be|been|being)\s+\p{L}{2,}(?:ed|en)\b"
    Const DoubledPattern As String = "\b(\p{L}+)\s+\1\b"

    Function Main(args As String()) As Integer
        Dim names As New List(Of String)
        For Each a As String In args
            If Not a.StartsWith("/") Then names.Add(a)
        Next
        If names.Count < 2 Then
            Console.Error.WriteLine("Usage: right.exe input output [/B]")
            Return 2
        End If
        If Not File.Exists(names(0)) Then
            Console.Error.WriteLine("right.exe: input file not found: " & names(0))
            Return 1
        End If
        Dim text As String = File.ReadAllText(names(0), Encoding.UTF8).Replace(vbCr, "")
        Dim words, sentences, syllables, complex, paragraphs As Integer
        Using out As New StreamWriter(names(1), False, New UTF8Encoding(False))
            out.NewLine = vbCrLf
            For Each block As String In Regex.Split(text, "\n\s*\n")
                Dim para As String = Regex.Replace(block, "\s+", " ").Trim()
                If para = "" Then Continue For
                paragraphs += 1
                out.WriteLine(para)
                For Each s As String In Regex.Split(para, "(?<=[.!?])\s+")
                    Dim ws As MatchCollection = Regex.Matches(s, WordPattern)
                    If ws.Count = 0 Then Continue For
                    sentences += 1
                    words += ws.Count
                    For Each w As Match In ws
                        Dim n As Integer = CountSyllables(w.Value)
                        syllables += n
                        If n >= 3 Then complex += 1
                    Next
                    ' The first word and the next one (if a space parts them) mark the start plainly.
                    Dim start As String = Regex.Match(s, WordPattern & "(?: " & WordPattern & ")?").Value
                    If Char.IsLower(start(0)) Then Flag(out, "C1. LOWER CASE SENTENCE START", start)
                    For Each m As Match In Regex.Matches(s, PassivePattern, RegexOptions.IgnoreCase)
                        Flag(out, "S1. PASSIVE VOICE", m.Value)
                    Next
                    For Each m As Match In Regex.Matches(s, DoubledPattern, RegexOptions.IgnoreCase)
                        Flag(out, "G1. DOUBLED WORD", m.Value)
                    Next
                    If ws.Count > LongSentence Then out.WriteLine("<<* S3. LONG SENTENCE (" & ws.Count & " WORDS) *>>")
                Next
                out.WriteLine()
            Next
            Dim perSentence As Double = words / Math.Max(1, sentences)
            Dim fk, fog As Double
            If words > 0 Then
                fk = 0.39 * perSentence + 11.8 * syllables / words - 15.59
                fog = 0.4 * (perSentence + 100.0 * complex / words)
            End If
            out.WriteLine("<<** SUMMARY **>>")
            out.WriteLine("Paragraphs: " & paragraphs)
            out.WriteLine("Words: " & words)
            out.WriteLine("Sentences: " & sentences)
            out.WriteLine("Average sentence length: " & perSentence.ToString("0.0", CultureInfo.InvariantCulture))
            out.WriteLine("Flesch-Kincaid Grade Level (FK): " & fk.ToString("0.0", CultureInfo.InvariantCulture))
            out.WriteLine("Fog Index (FOG): " & fog.ToString("0.0", CultureInfo.InvariantCulture))
        End Using
        Return 0
    End Function

    ' One finding that points at words: the words follow the colon exactly as in the paragraph.
    Sub Flag(out As TextWriter, message As String, words As String)
        out.WriteLine("<<* " & message & ": " & words & " *>>")
    End Sub

    ' Vowel groups, less a silent final "e"; at least one.
    Function CountSyllables(word As String) As Integer
        Dim w As String = word.ToLowerInvariant()
        Dim n As Integer = Regex.Matches(w, "[aeiouy]+").Count
        If n > 1 AndAlso w.EndsWith("e") AndAlso Not w.EndsWith("le") Then n -= 1
        Return Math.Max(1, n)
    End Function
End Module
