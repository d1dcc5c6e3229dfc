' Edits application settings in a modal dialog: Load fills the three style buttons and both
' language boxes from My.Settings, and each color button lets the user pick a new back color for
' itself. OK stores the style flags and saves, while Cancel calls Reload, which returns
' My.Settings to its last saved values. The checkbox and language handlers save at once, so their
' changes are already on disk when Cancel runs, and Reload does not undo them.
Option Explicit On
Public Class PropertyPages
    Private ReadOnly DataPath As String = "C:\Rw5-Tmp"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Update()
        Me.DialogResult = DialogResult.OK
        Me.Close()
        ' Close does not end this method on a modal dialog, so these lines still run. The three
        ' style flags are stored here, not through bindings, and only when a style is shown
        ' checked, so the stored flags are kept when none is (see PropertyPages_Load).
        If GeneralPublic.Checked Or Technical.Checked Or Fiction.Checked Then
            My.Settings.GeneralStyleChecked = GeneralPublic.Checked
            My.Settings.TechnicalIsChecked = Technical.Checked
            My.Settings.FictionIsChecked = Fiction.Checked
        End If
        My.Settings.Save()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        ' Reload runs before Close, so values changed but not yet saved while the dialog was open
        ' are dropped before the caller sees Cancel.
        My.Settings.Reload()
        Me.Close()
    End Sub

    Private Sub SetColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetStyleColor.Click, SetRelativeStrengthColor.Click, SetPunctuationColor.Click, SetParagraphBackColor.Click, SetJargonIndexColor.Click, SetGrammarColor.Click, SetFogColor.Click, SetFlechKincaidColor.Click, SetDescriptiveIndexColor.Click, SetCapitalizationColor.Click, SetUsageColor.Click
        ' One handler serves all eleven color buttons, telling them apart by sender. The dialog
        ' opens on that button's current back color, so cancelling it leaves the button unchanged.
        Dim colorBox As New ColorDialog
        Dim SelectedButton As Button = CType(sender, Button)
        colorBox.Color = SelectedButton.BackColor
        colorBox.AnyColor = True
        colorBox.FullOpen = True
        colorBox.AllowFullOpen = True
        If colorBox.ShowDialog = DialogResult.OK Then
            SelectedButton.BackColor = colorBox.Color
        End If
    End Sub

    Private Sub PropertyPages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When RunningOnNT64 is true, no style button starts checked, and OK then keeps the three
        ' stored flags unless a style is chosen.
        If Not My.Application.RunningOnNT64() Then
            GeneralPublic.Checked = My.Settings.GeneralStyleChecked
            Fiction.Checked = My.Settings.FictionIsChecked
            Technical.Checked = My.Settings.TechnicalIsChecked
        Else
            GeneralPublic.Checked = False
            Fiction.Checked = False
            Technical.Checked = False
        End If
        GrammarLanguage.Text = My.Settings.LanguageToolLanguage
        SpellCheckLanguage.Text = My.Settings.SpellCheckLanguage
    End Sub

    Private Sub IgnoreLongSentence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgnoreLongSentence.CheckedChanged, IgnorePassiveVoice.CheckedChanged
        ' Only saves. Each toggle of either box writes the current settings to disk at once, which
        ' Cancel's Reload cannot undo.
        My.Settings.Save()
    End Sub

    Private Sub DetectURLS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetectURLS.CheckedChanged, DetectEmailAddresses.CheckedChanged
        My.Settings.Save()
    End Sub

    Private Sub LanguageToolLanguage_TextUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrammarLanguage.TextUpdate
        ' Runs as the user edits the text, so each keystroke stores and saves the partial text,
        ' for example three saves while typing a three-letter name.
        My.Settings.LanguageToolLanguage = GrammarLanguage.Text
        My.Settings.Save()
    End Sub

    Private Sub SpellCheckLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpellCheckLanguage.SelectedIndexChanged
        ' Stores the box's Text, not its index, so the setting holds the shown language name,
        ' which Load writes back into Text.
        My.Settings.SpellCheckLanguage = SpellCheckLanguage.Text
        My.Settings.Save()
    End Sub
End Class
