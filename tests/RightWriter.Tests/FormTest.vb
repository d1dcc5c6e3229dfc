Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds the main form as the program does and shows it, with the settings at their defaults.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Friend ReadOnly Settings As RightWriter.My.MySettings = RightWriter.My.MySettings.Default
    Protected ReadOnly Form As RightWriterForm
    Protected ReadOnly DataPath As String = Path.GetTempPath() & "Rw5-Tmp"

    Protected Sub New()
        DefaultSettings()
        Form = New RightWriterForm
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        DefaultSettings()
        Settings.Save()
    End Sub

    ''' <summary>Every setting back at its default (Mono's Settings.Reset keeps what was saved).</summary>
    Private Sub DefaultSettings()
        For Each setting As Configuration.SettingsProperty In Settings.Properties
            If setting.DefaultValue IsNot Nothing Then
                Settings(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
            End If
        Next
    End Sub

    ''' <summary>Types a text into the box and runs Analyze as the button does.</summary>
    Protected Sub Analyze(ByVal text As String)
        Form.TextToAnalyzeRTB.Text = text
        Form.AnalyzeButton.PerformClick()
    End Sub
End Class

''' <summary>
''' Answers the dialogs that a handler opens, one step each, as a user would: "Button" clicks the
''' button (or radio button), "Button:text" first types the text into the dialog's first field
''' that takes typing (or picks it in a list); a dialog with no such button is closed. Seen keeps
''' each dialog's title and the text of that field.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Private WithEvents Ticker As New Timer With {.Interval = 100}
    Private ReadOnly Steps As Queue(Of String)
    Friend ReadOnly Seen As New List(Of String())

    Friend Sub New(ParamArray steps() As String)
        Me.Steps = New Queue(Of String)(steps)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each dialog As Form In Application.OpenForms
            If dialog.Modal AndAlso dialog.Visible AndAlso Steps.Count > 0 Then
                Dim parts() As String = Steps.Dequeue().Split(New Char() {":"c}, 2)
                Dim field As Control = Find(Of Control)(dialog, Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ListBox OrElse
                    TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList)
                Seen.Add(New String() {dialog.Text, field?.Text})
                If parts.Length = 2 AndAlso TypeOf field Is ListBox Then
                    CType(field, ListBox).SelectedIndex = CType(field, ListBox).FindStringExact(parts(1))
                ElseIf parts.Length = 2 Then
                    field.Text = parts(1)
                End If
                Dim button As Object = Find(Of ButtonBase)(dialog, Function(b) b.Text.Replace("&", "") = parts(0))
                If button Is Nothing Then dialog.Close() Else button.PerformClick()
                Exit For
            End If
        Next
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso child.Visible AndAlso match(CType(child, T)) Then Return CType(child, T)
            Dim found As T = Find(child, match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
