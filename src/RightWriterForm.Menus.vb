' Handles the form's menu, toolbar and context-menu commands: pasting and copying text in
' TextToAnalyzeRTB, finding text, printing or viewing report pages, and saving or opening analysis
' files. The report lives in three browsers (RightWriteBrowser, ResultsBrowser, LTBrowser), the
' AnalysisStyle box and the input text. SaveAnalysisFile packs these into an AnalysisFile, and
' OpenAnalysisFile loads them back and sets CurAnalysisFile. The shared flags isAnalyzed and
' CurAnalysisFile decide whether saving and printing are enabled and whether they have anything to
' act on.
#Region "Imports statements"

Imports System.IO
Imports System.Drawing.Printing
Imports System.Diagnostics
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web
Imports System.ComponentModel

#End Region

Partial Public Class RightWriterForm
    Inherits System.Windows.Forms.Form

#Region "Form Control Declarations"

#End Region

#Region " Component designer generated code "


#End Region

#Region "Debug Code"

    ''' <summary>
    ''' Reports progress only when My.Application.inDebug is set, with the form's Text as the
    ''' caption; in normal runs every call is silent.
    ''' </summary>
    Sub CheckInDebug(ByVal Message As String)
        If My.Application.inDebug = True Then ' Check if we are in debug mode
            MessageBox.Show(Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub

#End Region

#Region "Check Shareware Limitations"

    ''' <summary>
    ''' Only sends entry, version and exit messages through CheckInDebug, so it has a visible effect
    ''' only in debug mode.
    ''' </summary>
    Public Sub CleanFiles()
        CheckInDebug("Enter CleanFiles Subroutine")

        CheckInDebug("Shareware Version")

        CheckInDebug("Exit CleanFiles")
    End Sub

#End Region

#Region "Copy/Cut/Paste/Delete Support"
    ''' <summary>
    ''' One handler serves the menu item, both buttons and the context item. The screen is cleared
    ''' before the clipboard is read, so an empty clipboard still leaves a cleared screen but sets
    ''' no flags and writes no file.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteButton.Click, PasteContextMenuItem.Click, PasteToolStripButton.Click
        ClearScreen()

        TextToAnalyzeRTB.Text = Clipboard.GetText
        TextToAnalyzeRTB.Text = InsertCarriageReturn(TextToAnalyzeRTB.Text)
        ' The emptiness test runs after InsertCarriageReturn, so it checks the processed text
        ' rather than the raw clipboard text.
        If TextToAnalyzeRTB.Text <> String.Empty Then
            WriteTextFile(TextToAnalyzeRTB.Text)
            userpasted = True
            entered_Analysis = False
            ReportTabControl.SelectedTab = InputPage
        End If
        ' Runs whether or not anything was pasted, so the cursor is reset on both paths.
        SetWaitCursor(False)
        Refresh()
    End Sub

    ''' <summary>
    ''' Recomputed on each click of the Edit menu, so the items reflect the clipboard and the
    ''' selection at that moment.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        PasteToolStripMenuItem.Enabled = (Clipboard.GetText <> String.Empty)
        PasteToolStripButton.Enabled = PasteToolStripMenuItem.Enabled
        CopyToolStripMenuItem.Enabled = (TextToAnalyzeRTB.SelectionLength > 0)
    End Sub

    ''' <summary>
    ''' Works like the Edit menu check, but for the context menu. It also syncs the toolbar Paste
    ''' button to the context item's state.
    ''' </summary>
    Private Sub CopyPasteContextMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CopyPasteContextMenu.Opening
        PasteContextMenuItem.Enabled = (Clipboard.GetText <> String.Empty)
        PasteToolStripButton.Enabled = PasteContextMenuItem.Enabled
        CopyContextMenuItem.Enabled = (TextToAnalyzeRTB.SelectionLength > 0)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click, SelectAllContextItem.Click
        TextToAnalyzeRTB.SelectAll()
    End Sub

    Private Sub FindOnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindOnToolStripMenuItem.Click
        ' If the input box is cancelled, it returns an empty string, and FindNext exits without
        ' searching.
        FindNext(InputBox("Find what:", Text))
    End Sub

    ''' <summary>
    ''' Selects the next match of findText after the current selection, or says there is none.
    ''' </summary>
    Public Sub FindNext(ByVal findText As String)
        ' The search starts just past the current selection, so repeated calls step forward
        ' through the matches. For example, with a selection starting at 10 and 3 long, it begins
        ' at 13. RichTextBoxFinds.None makes the match case-insensitive, and Find returns -1 when
        ' there is no match.
        If findText = String.Empty Then Exit Sub
        Dim found As Integer = TextToAnalyzeRTB.Find(findText, TextToAnalyzeRTB.SelectionStart + TextToAnalyzeRTB.SelectionLength, RichTextBoxFinds.None)
        If found < 0 Then
            MessageBox.Show("""" & findText & """ was not found.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Mono's Find gives the place without selecting it.
            TextToAnalyzeRTB.Select(found, findText.Length)
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, CopyContextMenuItem.Click
        ' Copies plain text only, with no RTF formatting.
        Clipboard.SetText(TextToAnalyzeRTB.SelectedText)
    End Sub

#End Region

#Region "Menu Actions"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Prints the main analysis page and is allowed only once an analysis file is loaded.
        If CurAnalysisFile IsNot Nothing Then
            RightWriteBrowser.ShowPrintPreviewDialog()
        Else
            ShowMessage("There is nothing to print!")
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If Not isAnalyzed Then
            MsgBox("There is no analysis to save!")
        Else
            ' Switches to the input tab before the dialog opens.
            ReportTabControl.SelectedTab = InputPage

            Dim saveFileAs As New SaveFileDialog

            saveFileAs.FileName = "Analysis - " & Format(Today(), "dd-MMM-yyy") & ".rwa"
            saveFileAs.Filter = AnalysisFileFilter

            If saveFileAs.ShowDialog() = DialogResult.OK Then
                SaveAnalysisFile(saveFileAs.FileName)

                ' The save dialog can change the process's current directory, so it is set back to
                ' AppPath after saving.
                My.Computer.FileSystem.CurrentDirectory = AppPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on each click of the File menu. Both report-print items follow the main Print item's
    ''' state.
    ''' </summary>
    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
        ' Save needs an analysis; printing is offered when an analysis file is loaded.
        SaveToolStripMenuItem.Enabled = isAnalyzed
        PrintToolStripMenuItem.Enabled = (CurAnalysisFile IsNot Nothing)
        PrintSummaryReportToolStripMenuItem.Enabled = PrintToolStripMenuItem.Enabled
        PrintGrammarCorrectionReportToolStripMenuItem.Enabled = PrintToolStripMenuItem.Enabled
    End Sub

    ''' <summary>
    ''' Both print items share this handler, and sender picks the page: the summary item previews
    ''' ResultsBrowser, and the grammar correction item previews LTBrowser.
    ''' </summary>
    Private Sub PrintSummaryReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSummaryReportToolStripMenuItem.Click, PrintGrammarCorrectionReportToolStripMenuItem.Click
        If CurAnalysisFile Is Nothing Then
            ShowMessage("There is nothing to print!")
        ElseIf sender Is PrintSummaryReportToolStripMenuItem Then
            ResultsBrowser.ShowPrintPreviewDialog()
        Else
            LTBrowser.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub ShowHtmlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHtmlToolStripMenuItem.Click, ShowSummaryCode.Click
        ' ShowSummaryCode shows the summary page's HTML; the other item shows the main analysis
        ' page.
        Dim page As WebBrowser = If(sender Is ShowSummaryCode, ResultsBrowser, RightWriteBrowser)
        Dim viewer As New Form With {.Text = "Html - " & Text, .Size = New Size(640, 480)}
        viewer.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = page.DocumentText})
        ' The viewer is modal and owned by this form, so the form cannot be used until it is
        ' closed.
        viewer.ShowDialog(Me)
    End Sub

    Private Sub OpenAnalysisFileMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenAnalysisFileMenuItem.Click, OpenAnalysisReport.Click
        Dim openFile As New OpenFileDialog
        openFile.Title = "Open analysis report"
        openFile.Filter = AnalysisFileFilter
        If openFile.ShowDialog() = DialogResult.OK Then
            OpenAnalysisFile(openFile.FileName)
            ' As after saving, later relative paths resolve against AppPath again.
            My.Computer.FileSystem.CurrentDirectory = AppPath
        End If
    End Sub

    ''' <summary>
    ''' Brings back what SaveAnalysisFile stored: the text, the three report pages and the style.
    ''' </summary>
    Public Sub OpenAnalysisFile(ByVal filename As String)
        UpdateStatus("Importing data from " & filename & "...")
        Try
            ' If the constructor throws, CurAnalysisFile keeps its previous value and none of the
            ' pages are touched.
            CurAnalysisFile = New AnalysisFile(filename)
        Catch ex As Exception
            UpdateStatus("Ready")
            MessageBox.Show(filename & " is not a RightWriter analysis report!" & vbCrLf & "(" & ex.Message & ")", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Setting DocumentText is a navigation, which StopAllNavigation would cancel.
        StopAllNavigation = False
        TextToAnalyzeRTB.Text = CurAnalysisFile.Text
        RightWriteBrowser.DocumentText = CurAnalysisFile.Analysis
        ResultsBrowser.DocumentText = CurAnalysisFile.Results
        LTBrowser.DocumentText = CurAnalysisFile.Correction
        AnalysisStyle.Text = CurAnalysisFile.Style
        StopAllNavigation = True
        ' Marking the state as analyzed enables Save on the File menu for the loaded report.
        ResultsGenerated = True
        isAnalyzed = True
        UpdateStatus("Ready")
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim options As New PropertyPages
        options.ShowDialog(Me)
        ' Reapplies the settings after the options dialog closes, whatever button closed it.
        ShowSettings()
    End Sub

    Private Sub SetReportFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetReportFontToolStripMenuItem.Click
        Dim fontBox As New FontDialog
        ' The dialog opens on the saved body font, and a new font is saved only when OK is chosen.
        fontBox.Font = My.Settings.BodyFont
        If fontBox.ShowDialog() = DialogResult.OK Then
            My.Settings.BodyFont = fontBox.Font
            My.Settings.Save()
        End If
    End Sub

    Private Sub SaveAnalysisFile(ByVal filename As String)
        UpdateStatus("Exporting data to " & filename & "...")
        With New AnalysisFile
            ' The saved text comes from TextToAnalyze, not directly from TextToAnalyzeRTB.
            .Text = TextToAnalyze

            ' When RunningOnNT64 is set, the analysis and results pages are stored as empty
            ' strings, so a reopened file shows blank pages there. The text, style and correction
            ' page are kept in both cases.
            If (Not My.Application.RunningOnNT64) Then
                .Analysis = RightWriteBrowser.DocumentText
                .Results = ResultsBrowser.DocumentText
            Else
                .Analysis = String.Empty
                .Results = String.Empty
            End If

            .Style = AnalysisStyle.Text
            .Correction = LTBrowser.DocumentText

            ' Any existing file is permanently deleted before the new one is written, with error
            ' dialogs shown only on failure.
            If My.Computer.FileSystem.FileExists(filename) Then
                My.Computer.FileSystem.DeleteFile(filename, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If

            .Save(filename)
        End With
        UpdateStatus("Ready")

    End Sub

    ''' <summary>
    ''' Restores the normal cursor, re-enables the controls and marks processing as cancelled and no
    ''' longer in analysis.
    ''' </summary>
    Public Sub EndAnalysis()
        SetWaitCursor(False)

        EnableControls(True)
        entered_Analysis = False
        CanceledProcessing = True
        Refresh()
    End Sub

#End Region

End Class
