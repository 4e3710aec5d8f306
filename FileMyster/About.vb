' Fills an about dialog from the assembly's metadata when it loads, opens a web page or a new mail
' message from its two link labels, and closes when Escape is pressed.
Public NotInheritable Partial Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty assembly title falls back to the assembly name with any extension stripped, so
        ' the caption still names the application.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelVersion.Text = "Version " + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub webLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles webLabel.LinkClicked
        System.Diagnostics.Process.Start("http://www.tormerix-software.example")
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("mailto:support@tormerix-software.example")
    End Sub

    Private Sub About_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyData includes modifier keys, so only a bare Escape closes the form; Shift+Escape
        ' fails this comparison.
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
