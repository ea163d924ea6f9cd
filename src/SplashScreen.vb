' Splash screen that fills its labels at load time from assembly metadata and fixed strings. Each
' link label, when clicked, passes its own displayed text to the shell.
Public NotInheritable Partial Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set up the dialog text at runtime according to the application's assembly information.  

        Version.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Copyright.Text = My.Application.Info.Copyright

        lblAuthor.Text = "Max Mustermann" & vbNewLine & "Musterweg 1" & vbNewLine & "D 00000 Musterstadt" & vbNewLine & vbNewLine & vbNewLine & "Mobil +49(0)000 000 00 00" & vbNewLine
        llblMail.Text = "info@vendor.example"
        llblWeb.Text = "http://vendor.example"

        lblInfo1.Text = "Iconset by Taro Yamada"
        llblInfo2.Text = "http://icons.example"
    End Sub

    Private Sub llblMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblMail.LinkClicked
        ' Prefixing mailto: makes the shell open the default mail client; sender is late-bound, so
        ' .text is resolved at runtime.
        System.Diagnostics.Process.Start("mailto:" & sender.text)
    End Sub

    Private Sub llblWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblWeb.LinkClicked
        ' Passing the URL text to Process.Start lets the shell open it in the default browser.
        System.Diagnostics.Process.Start(sender.text)
    End Sub

    Private Sub llblInfo2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblInfo2.LinkClicked
        System.Diagnostics.Process.Start(sender.text)
    End Sub
End Class
