' Holds one text analysis as five strings (the source text, the analysis, its results, a style
' name and corrections) and persists them to XML through a DataSet. Save builds a one-table,
' five-column DataSet and writes a single row. Load builds the same table before reading a file
' and copies back only the first row, so both must keep identical table and column names. Dispose
' releases the DataSet and BindingSource that Save and Load leave in fields.
Imports System.Xml.Serialization
Imports System.Windows.Forms

<Serializable()> Public Class AnalysisFile : Implements IDisposable
    <XmlElement()> Private TextToAnalyze As String = String.Empty
    <XmlElement()> Private AnalysisText As String = String.Empty
    <XmlElement()> Private ResultsText As String = String.Empty
    <XmlElement()> Private AnalysisStyle As String = String.Empty
    <XmlElement()> Private Corrections As String = String.Empty
    ''' <summary>
    ''' Replaced with a new DataSet on each Save or Load call, and disposed in Dispose.
    ''' </summary>
    Private xmlds As DataSet = Nothing
    Private xmlbs As BindingSource = Nothing
    Private CodeRow As DataRow() = New DataRow() {}

    Private disposedValue As Boolean = False        ' To detect redundant calls

    <XmlIgnore()> Public Property Text() As String
        Get
            Return TextToAnalyze
        End Get
        Set(ByVal value As String)
            TextToAnalyze = value
        End Set
    End Property
    <XmlIgnore()> Public Property Analysis() As String
        Get
            Return AnalysisText
        End Get
        Set(ByVal value As String)
            AnalysisText = value
        End Set
    End Property
    <XmlIgnore()> Public Property Results() As String
        Get
            Return ResultsText
        End Get
        Set(ByVal value As String)
            ResultsText = value
        End Set
    End Property
    <XmlIgnore()> Public Property Style() As String
        Get
            Return AnalysisStyle
        End Get
        Set(ByVal value As String)
            AnalysisStyle = value
        End Set
    End Property

    <XmlIgnore()> Public Property Correction() As String
        Get
            Return Corrections
        End Get
        Set(ByVal value As String)
            Corrections = value
        End Set
    End Property

    ''' <summary>
    ''' Inside this constructor the parameter text hides the Text property and the parameter
    ''' Corrections hides the field of that name, which is why the fields are assigned directly and
    ''' through Me.
    ''' </summary>
    Public Sub New(ByVal text As String, ByVal analysistext As String, ByVal resultstext As String, ByVal analysisstyle As String, ByVal Corrections As String)
        TextToAnalyze = text
        Me.AnalysisText = analysistext
        Me.ResultsText = resultstext
        Me.AnalysisStyle = analysisstyle
        Me.Corrections = Corrections
    End Sub

    ''' <summary>
    ''' Any exception from opening or parsing the file in Load propagates out of this constructor.
    ''' </summary>
    Public Sub New(ByVal FileName As String)
        Load(FileName)
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' WriteXml creates or overwrites the named file with a DataSet called AnalysisReportData
    ''' holding exactly one AnalysisReport row.
    ''' </summary>
    Public Sub Save(ByVal AnalysisXmlFile As String)
        xmlds = New DataSet("AnalysisReportData")
        Dim xmlCol As DataColumn
        Dim xmlrow As DataRow
        Dim xmlTable As New DataTable("AnalysisReport") 'create a datatable
        xmlCol = New DataColumn("TextToAnalyze")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Analysis")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Results")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Style")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Corrections")
        xmlTable.Columns.Add(xmlCol)
        xmlds.Tables.Add(xmlTable) 'add new table to dataset
        xmlrow = xmlds.Tables("AnalysisReport").NewRow
        xmlrow("TextToAnalyze") = Text
        xmlrow("Analysis") = Analysis
        xmlrow("Results") = Results
        xmlrow("Style") = Style
        xmlrow("Corrections") = Corrections
        xmlTable.Rows.Add(xmlrow)
        xmlds.Tables("AnalysisReport").AcceptChanges()
        xmlds.AcceptChanges()
        xmlds.WriteXml(AnalysisXmlFile)
    End Sub

    Public Sub Load(ByVal AnalysisXmlFile As String)
        xmlds = New DataSet("AnalysisReportData")
        Dim xmlCol As DataColumn
        ' Declaring the table and its five columns before ReadXml gives the file's elements a
        ' known table to fill, instead of one inferred from the XML.
        Dim xmlTable As New DataTable("AnalysisReport") 'create a datatable
        xmlCol = New DataColumn("TextToAnalyze")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Analysis")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Results")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Style")
        xmlTable.Columns.Add(xmlCol)
        xmlCol = New DataColumn("Corrections")
        xmlTable.Columns.Add(xmlCol)
        xmlds.Tables.Add(xmlTable) 'add new table to dataset
        xmlds.ReadXml(AnalysisXmlFile)
        xmlbs = New BindingSource(xmlds, "AnalysisReport") 'create and bind the binding source
        ' Select with no filter returns every row, but only the first is read, so a file with no
        ' AnalysisReport row throws when CodeRow(0) is indexed.
        CodeRow = CType(xmlbs.DataSource, DataSet).Tables(0).Select
        ' A row missing any of the five elements holds DBNull in that column, and the cast to
        ' String then fails with an exception.
        Text = CType(CodeRow(0)("TextToAnalyze"), String)
        Analysis = CType(CodeRow(0)("Analysis"), String)
        Results = CType(CodeRow(0)("Results"), String)
        AnalysisStyle = CType(CodeRow(0)("Style"), String)
        Me.Corrections = CType(CodeRow(0)("Corrections"), String)
    End Sub
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue limits the body to a single run. The DataSet and BindingSource are
        ' disposed only when disposing is True, while the string fields and row array are cleared
        ' on the first call either way.
        If Not Me.disposedValue Then
            If disposing Then
                If xmlds IsNot Nothing Then xmlds.Dispose()
                If xmlbs IsNot Nothing Then xmlbs.Dispose()
            End If
            AnalysisStyle = Nothing
            AnalysisText = Nothing
            CodeRow = Nothing
            ResultsText = Nothing
            Corrections = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' With resources already released by Dispose(True), SuppressFinalize tells the runtime not
        ' to finalize this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
