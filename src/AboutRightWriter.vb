' Fills an About dialog when it loads, taking the window caption and each label from the
' assembly's application info plus a stored expiry setting. It also wires three buttons: one
' closes the dialog, and two each open a fixed download address.
Imports System.Windows.Forms

Partial Public NotInheritable Class AboutRightWriter : Inherits Form
    Private Sub AboutRightWriter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty Title attribute falls back to the assembly name, where
        ' GetFileNameWithoutExtension drops everything after the last dot, so a name such as
        ' "Writer.Tool" would show as "Writer".
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format(System.Globalization.CultureInfo.CurrentCulture, "About {0}", applicationTitle)

        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.Trademark
        Me.LabelVersion.Text = System.String.Format(System.Globalization.CultureInfo.CurrentCulture, "Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
        Me.WindowsVersion.Text = My.Application.GetOsVersion
        ' The expiry date is appended only after the "About" caption is built, so it follows the
        ' application title, and ToShortDateString renders it in the current culture's short date
        ' pattern.
        Me.Text = Me.Text + "(Valid until: " + My.Settings.ValidUntil.ToShortDateString + ")"
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub GetJava32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetJava32.Click
        ' Process.Start given an address passes it to the system's default handler for that
        ' scheme, normally the web browser, instead of launching an executable directly.
        System.Diagnostics.Process.Start("http://javadl.sun.com/webapps/download/AutoDL?BundleId=27983")
    End Sub

    Private Sub GetJava64Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetJava64Button.Click
        System.Diagnostics.Process.Start("http://javadl.sun.com/webapps/download/AutoDL?BundleId=27985")
    End Sub

End Class
