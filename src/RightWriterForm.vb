' Declares the shared half of a partial Windows Forms class: the designer-managed controls and
' components, a Dispose override that frees them, and the class-level state that the other parts
' of the form use. The controls include three web browsers, tab pages, menu items, status labels,
' a spell checker with its word dictionary, and four file system watchers. The state includes
' read-only configuration strings, several flags, two DataSet and BindingSource pairs with
' matching DataRow arrays, and lists of strings and match items. It also declares three user32
' window functions for finding a window by class and reading or setting its title.
Imports System.IO
Imports System.Deployment.Application
Imports System.Text
Imports NetSpell.SpellChecker
Imports NetSpell.SpellChecker.Dictionary

Imports Word = Microsoft.Office.Interop.Word
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class RightWriterForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are freed only on the explicit Dispose path; when disposing is False,
            ' managed objects may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window handle, so it must stay in the Finally
            ' block.
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' Container for the designer-created components that Dispose frees.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers in the other parts of the class bind to these controls' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents RightWriteBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllContextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryPage As System.Windows.Forms.TabPage
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResultsBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents AnalysisReportContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowHtmlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StyleLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AnalysisStyle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SetReportFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSummaryReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowSummaryCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpellCheckButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Speller As NetSpell.SpellChecker.Spelling
    Friend WithEvents WordDictionary As NetSpell.SpellChecker.Dictionary.WordDictionary
    Friend WithEvents DataFolderFilesMonitor As System.IO.FileSystemWatcher
    Friend WithEvents DataFolderMonitor As System.IO.FileSystemWatcher
    Friend WithEvents FindOnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordVersionInstalled As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LTReportPage As System.Windows.Forms.TabPage
    Friend WithEvents LTBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GrammarLanguageText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintGrammarCorrectionReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunMSWordButton As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LTFolderMonitor As System.IO.FileSystemWatcher
    Friend WithEvents InstallFileWatcher As System.IO.FileSystemWatcher

#End Region

#Region " Class Variables "
    ''' <summary>
    ''' None of these ReadOnly strings has an initializer, so each can be assigned only in a
    ''' constructor and otherwise stays Nothing.
    ''' </summary>
    ReadOnly HtmlFilter As String
    ReadOnly RightExe As String
    ReadOnly RightDat As String
    ReadOnly xmlCodeFile As String
    ReadOnly xmlRulesFile As String
    ReadOnly AnalysisFileFilter As String
    ''' <summary>
    ''' All Boolean fields start as False.
    ''' </summary>
    Private StopAllNavigation As Boolean
    ReadOnly AllWordsPattern As String
    ReadOnly SummaryTemplate As String

    Private isLoaded As Boolean
    Private userpasted As Boolean
    Private entered_Analysis As Boolean
    Private CanceledProcessing As Boolean

    ''' <summary>
    ''' Each DataSet is paired with a BindingSource, and CodeRow and PatternRow hold row arrays that
    ''' stay Nothing until assigned.
    ''' </summary>
    Private XmlMsgDs As DataSet
    Private XmlMsgBs As BindingSource
    Private CodeRow() As DataRow
    Private XmlRulesDs As DataSet
    Private XmlRulesBs As BindingSource
    Private PatternRow() As DataRow

    Private CurAnalysisFile As AnalysisFile

    ''' <summary>
    ''' Size is a structure, so it starts at 0 by 0 rather than Nothing.
    ''' </summary>
    Private MyNormalClientSize As Size
    Private MyStateMinimized As Boolean

    Private ResultsGenerated As Boolean

    ''' <summary>
    ''' These lists are Nothing until created, so calling Add before creating them throws.
    ''' </summary>
    Private TTipTagsList As List(Of String)
    Private WordHighLights As List(Of String)
    Private ParaList As List(Of RWMatchItem)
    Private MouseIsDown As Boolean
    Private isAnalyzed As Boolean

    ''' <summary>
    ''' Auto selects the Unicode entry point on Windows NT systems. Passing IntPtr.Zero as the
    ''' window name matches a window of that class with any title. The function returns IntPtr.Zero
    ''' when no such window exists.
    ''' </summary>
    Private Declare Auto Function FindWindowByClass Lib "user32.dll" _
    Alias "FindWindow" (ByVal lpClassName As String, ByVal zero As IntPtr) As IntPtr
    ''' <summary>
    ''' Returns nonzero on success and zero on failure.
    ''' </summary>
    Private Declare Auto Function SetWindowText Lib "user32.dll" _
    (ByVal hwnd As IntPtr, ByVal lpString As _
    String) As Integer

    ''' <summary>
    ''' Copies at most cch minus 1 characters plus a terminator into the builder, so the builder's
    ''' capacity must be at least cch. It returns the number of characters copied, or zero when
    ''' there is no title or the call fails.
    ''' </summary>
    Private Declare Auto Function GetWindowText Lib "user32.dll" _
(ByVal hwnd As IntPtr, _
ByVal lpString As System.Text.StringBuilder, _
ByVal cch As Integer) As Integer

#End Region

End Class
