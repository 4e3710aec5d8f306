' Each button opens a folder picker rooted at the desktop and preselects the path typed in its
' matching text box, then on OK writes the chosen folder back into that box and focuses it.
Imports System.IO

Partial Public Class slotDialog
    Inherits System.Windows.Forms.Form

    Private Sub srcBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srcBtn.Click 'choose a directory for the source
        With New FolderBrowserDialog
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .Description = "Select the source directory"
            Try
                ' The typed text is offered as the starting folder, and any exception from
                ' assigning it is ignored so the picker still opens.
                .SelectedPath = srcTextBox.Text
            Catch ex As Exception

            End Try
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                srcTextBox.Text = .SelectedPath
                srcTextBox.Focus()
            End If
        End With
    End Sub

    Private Sub dstBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dstBtn.Click 'choose a directory for the destination
        With New FolderBrowserDialog
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .Description = "Select the destination directory"
            Try
                ' Same preselection as the source picker.
                .SelectedPath = dstTextBox.Text
            Catch ex As Exception

            End Try
            ' Cancel leaves the typed path unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                dstTextBox.Text = .SelectedPath
                dstTextBox.Focus()
            End If
        End With
    End Sub

End Class
