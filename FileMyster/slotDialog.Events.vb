Partial Public Class slotDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancel writes nothing to the grid, but closing still raises FormClosed, which resets the
    ''' fields.
    ''' </summary>
    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs whenever the form closes, by OK or Cancel. Setting these Checked values raises the
    ''' CheckedChanged handlers below, so enabled states shift as each line runs and Load recomputes
    ''' them. excFileTypeTextbox is not emptied here, but with allRadioButton checked, Load clears
    ''' both list boxes.
    ''' </summary>
    Private Sub slotDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' clearing all fields in new group box '
        srcTextBox.Text = String.Empty
        dstTextBox.Text = String.Empty
        schCheck.Checked = False
        oneWayRadioButton.Checked = True
        allRadioButton.Checked = True
        incFileTypeTextbox.Text = String.Empty
        syncFreqTextBox.Text = String.Empty
        scheduleRadioBtn.Checked = True
        overwrittenChkBox.Checked = False
        deletedChkBox.Checked = False
        overwrittenTextBox.Text = String.Empty
        deletedTextBox.Text = String.Empty
        ' Load disables this again while schCheck is off, and this reset turns schCheck off.
        rstBtn.Enabled = True
        srcServiceAuthRadioBtn.Checked = True
        srcAuthUsername.Enabled = False
        srcAuthPassword.Enabled = False
        srcAuthUsername.Text = String.Empty
        srcAuthPassword.Text = String.Empty
        dstServiceAuthRadioBtn.Checked = True
        dstAuthUsername.Enabled = False
        dstAuthPassword.Enabled = False
        dstAuthUsername.Text = String.Empty
        dstAuthPassword.Text = String.Empty

    End Sub

    Private Sub slotDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The dialog always opens on its first tab.
        TabControl1.SelectedTab = TabPage1

        ' enabling sync frequency box for every new_item if checkbox is checked '
        If schCheck.Checked Then

            ' With the schedule on, scheduleRadioBtn decides between the fixed-time combos and the
            ' user-defined period controls, and the inactive side goes back to its first item.
            ' Each combo needs at least one item, or SelectedIndex = 0 throws.
            If scheduleRadioBtn.Checked Then

                hourCombo.Enabled = True
                minCombo.Enabled = True
                freqCombo.Enabled = True
                syncFreqTextBox.Enabled = False
                syncFreqCombo.Enabled = False
                syncFreqCombo.SelectedIndex = 0

            Else

                hourCombo.Enabled = False
                minCombo.Enabled = False
                freqCombo.Enabled = False
                syncFreqTextBox.Enabled = True
                syncFreqCombo.Enabled = True
                hourCombo.SelectedIndex = 0
                minCombo.SelectedIndex = 0
                freqCombo.SelectedIndex = 0

            End If

        Else

            ' With the schedule off, every schedule control is disabled and reset. rstBtn stays
            ' disabled until FormClosed re-enables it, since schCheck_CheckedChanged only ever
            ' disables it.
            hourCombo.Enabled = False
            minCombo.Enabled = False
            freqCombo.Enabled = False
            syncFreqTextBox.Enabled = False
            syncFreqCombo.Enabled = False
            syncFreqTextBox.Text = ""
            syncFreqCombo.SelectedIndex = 0
            hourCombo.SelectedIndex = 0
            minCombo.SelectedIndex = 0
            freqCombo.SelectedIndex = 0
            rstBtn.Enabled = False

        End If

        ' disabling inc/exc textbox in every new_Item if it isn't selected '
        If allRadioButton.Checked Then
            ' Only the text of the lists for unselected modes is cleared here. The boxes' Enabled
            ' state is left to incRadioButton_CheckedChanged and excRadioButton_CheckedChanged.
            incFileTypeTextbox.Text = ""
            excFileTypeTextbox.Text = ""
        ElseIf incRadioButton.Checked Then
            excFileTypeTextbox.Text = ""
        ElseIf excRadioButton.Checked Then
            incFileTypeTextbox.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' With the schedule on, each side's controls follow its radio button. For a fixed time the
    ''' hour, minute and frequency combos are enabled and the period box and unit combo are not. The
    ''' two radios can be used only while the schedule is on.
    ''' </summary>
    Private Sub schCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles schCheck.CheckedChanged

        If schCheck.Checked Then

            hourCombo.Enabled = scheduleRadioBtn.Checked
            minCombo.Enabled = scheduleRadioBtn.Checked
            freqCombo.Enabled = scheduleRadioBtn.Checked
            syncFreqTextBox.Enabled = userDefinedRadioBtn.Checked
            syncFreqCombo.Enabled = userDefinedRadioBtn.Checked
            scheduleRadioBtn.Enabled = True
            userDefinedRadioBtn.Enabled = True


        Else

            hourCombo.Enabled = False
            minCombo.Enabled = False
            freqCombo.Enabled = False
            syncFreqTextBox.Enabled = False
            syncFreqCombo.Enabled = False
            scheduleRadioBtn.Enabled = False
            userDefinedRadioBtn.Enabled = False
            rstBtn.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking, so the include box is enabled exactly while include
    ''' mode is selected.
    ''' </summary>
    Private Sub incRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles incRadioButton.CheckedChanged

        ' activating inc/exc textbox in every new item if the corresponding radiobutton is checked '
        If incRadioButton.Checked Then
            incFileTypeTextbox.Enabled = True
        Else
            incFileTypeTextbox.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' This writes column 7 of the grid row at index row at once, so the new next-run time stands
    ''' even if the dialog is then cancelled. For example, with a fixed schedule and 08 and 30
    ''' picked, the cell becomes today's date in Main.dateFormat, a space, then 08:30:00 shown in
    ''' Main.timeFormat.
    ''' </summary>
    Private Sub rstBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rstBtn.Click

        Dim result As MsgBoxResult

        result = MsgBox("Are you sure you want to reset next sync date to today?", MsgBoxStyle.YesNo, "Reset new sync date")

        If result = MsgBoxResult.Yes Then

            If scheduleRadioBtn.Checked Then
                ' setting next_sync to today with the corresponding clock '
                Main.DataGridView1.Item(7, row).Value = DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat)
            Else
                ' setting next_sync to today with the current clock '
                Main.DataGridView1.Item(7, row).Value = DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat)
            End If

            ' The button disables itself after a reset, and FormClosed turns it back on.
            rstBtn.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Unchecking only disables the box. Its text is kept until okBtn_Click empties it for a
    ''' disabled option.
    ''' </summary>
    Private Sub overwrittenChkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles overwrittenChkBox.CheckedChanged

        If overwrittenChkBox.Checked Then

            overwrittenTextBox.Enabled = True
            overwrittenBtn.Enabled = True

        Else

            overwrittenTextBox.Enabled = False
            overwrittenBtn.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' A RootFolder of Desktop makes the tree start there. Any exception from presetting
    ''' SelectedPath is swallowed, so the browser still opens. Cancelling leaves the box unchanged.
    ''' </summary>
    Private Sub overwrittenBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles overwrittenBtn.Click

        Dim folderDialog As New FolderBrowserDialog
        With folderDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Select overwritten files directory"
            Try
                .SelectedPath = overwrittenTextBox.Text
            Catch ex2 As Exception

            End Try


            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                overwrittenTextBox.Text = .SelectedPath
                overwrittenTextBox.Focus()
            End If
        End With
    End Sub

    Private Sub deletedChkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletedChkBox.CheckedChanged

        If deletedChkBox.Checked Then

            deletedTextBox.Enabled = True
            deletedBtn.Enabled = True

        Else

            deletedTextBox.Enabled = False
            deletedBtn.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Same flow as overwrittenBtn_Click, for the deleted-files folder.
    ''' </summary>
    Private Sub deletedBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletedBtn.Click

        Dim folderDialog As New FolderBrowserDialog
        With folderDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Select deleted files directory"
            Try
                .SelectedPath = deletedTextBox.Text
            Catch ex2 As Exception

            End Try


            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                deletedTextBox.Text = .SelectedPath
                deletedTextBox.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' It does not read its own Checked, so it applies these settings whether the button was
    ''' checked or unchecked. userDefinedRadioBtn_CheckedChanged applies the opposite set.
    ''' </summary>
    Private Sub scheduleRadioBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scheduleRadioBtn.CheckedChanged

        hourCombo.Enabled = True
        minCombo.Enabled = True
        freqCombo.Enabled = True
        syncFreqTextBox.Enabled = False
        syncFreqCombo.Enabled = False

    End Sub

    Private Sub userDefinedRadioBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles userDefinedRadioBtn.CheckedChanged

        hourCombo.Enabled = False
        minCombo.Enabled = False
        freqCombo.Enabled = False
        syncFreqTextBox.Enabled = True
        syncFreqCombo.Enabled = True

    End Sub

    ''' <summary>
    ''' The deleted-files backup is offered only in the two mirror modes, and this is decided each
    ''' time the tab is entered. Otherwise the option is unchecked, which through
    ''' deletedChkBox_CheckedChanged also disables its box and button, and its folder text is
    ''' cleared.
    ''' </summary>
    Private Sub TabPage3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Enter

        If halfMirrorRadioButton.Checked Or fullMirrorRadioButton.Checked Then
            deletedChkBox.Visible = True
            deletedTextBox.Visible = True
            deletedBtn.Visible = True
            deletedFilesMsg.Visible = False
        Else
            deletedChkBox.Visible = False
            deletedChkBox.Checked = False
            deletedTextBox.Visible = False
            deletedBtn.Visible = False
            deletedTextBox.Text = ""
            deletedFilesMsg.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Authentication choices apply only to paths starting with \\. A local path such as C:\data
    ''' disables all of them. The paths are read when this tab is entered, so a path changed
    ''' afterwards takes effect on the next entry.
    ''' </summary>
    Private Sub TabPage4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Enter

        If srcTextBox.Text.StartsWith("\\") Then
            srcServiceAuthRadioBtn.Enabled = True
            srcUserAuthRadioBtn.Enabled = True
            If srcUserAuthRadioBtn.Checked Then
                srcAuthUsername.Enabled = True
                srcAuthPassword.Enabled = True
            Else
                srcAuthUsername.Enabled = False
                srcAuthPassword.Enabled = False
            End If
        Else
            srcServiceAuthRadioBtn.Enabled = False
            srcUserAuthRadioBtn.Enabled = False
            srcAuthUsername.Enabled = False
            srcAuthPassword.Enabled = False
        End If

        If dstTextBox.Text.StartsWith("\\") Then
            dstServiceAuthRadioBtn.Enabled = True
            dstUserAuthRadioBtn.Enabled = True
            If dstUserAuthRadioBtn.Checked Then
                dstAuthUsername.Enabled = True
                dstAuthPassword.Enabled = True
            Else
                dstAuthUsername.Enabled = False
                dstAuthPassword.Enabled = False
            End If
        Else
            dstServiceAuthRadioBtn.Enabled = False
            dstUserAuthRadioBtn.Enabled = False
            dstAuthUsername.Enabled = False
            dstAuthPassword.Enabled = False
        End If

    End Sub

    Private Sub excRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles excRadioButton.CheckedChanged

        ' activating inc/exc textbox in every new item if the corresponding radiobutton is checked '
        If excRadioButton.Checked Then
            excFileTypeTextbox.Enabled = True
        Else
            excFileTypeTextbox.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' The user and service handlers of each side mirror each other. The username and password
    ''' boxes are enabled only while user authentication is picked.
    ''' </summary>
    Private Sub srcUserAuthRadioBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srcUserAuthRadioBtn.CheckedChanged

        If srcUserAuthRadioBtn.Checked Then
            srcAuthUsername.Enabled = True
            srcAuthPassword.Enabled = True
        Else
            srcAuthUsername.Enabled = False
            srcAuthPassword.Enabled = False
        End If

    End Sub

    Private Sub srcServiceAuthRadioBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srcServiceAuthRadioBtn.CheckedChanged

        If srcServiceAuthRadioBtn.Checked Then
            srcAuthUsername.Enabled = False
            srcAuthPassword.Enabled = False
        Else
            srcAuthUsername.Enabled = True
            srcAuthPassword.Enabled = True
        End If

    End Sub

    Private Sub dstUserAuthRadioBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dstUserAuthRadioBtn.CheckedChanged

        If dstUserAuthRadioBtn.Checked Then
            dstAuthUsername.Enabled = True
            dstAuthPassword.Enabled = True
        Else
            dstAuthUsername.Enabled = False
            dstAuthPassword.Enabled = False
        End If

    End Sub

    Private Sub dstServiceAuthRadioBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dstServiceAuthRadioBtn.CheckedChanged

        If dstServiceAuthRadioBtn.Checked Then
            dstAuthUsername.Enabled = False
            dstAuthPassword.Enabled = False
        Else
            dstAuthUsername.Enabled = True
            dstAuthPassword.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Each character becomes its Asc code times 23 in decimal, followed by one random character.
    ''' For example, "ab" gives 2231, a random character, 2254 and another random character, as in
    ''' 2231K2254t. The random characters make the output differ on every call for the same
    ''' password. An empty password gives an empty string. okBtn_Click stores the result in the
    ''' password columns.
    ''' </summary>
    Private Function encryptPassword(ByVal password As String)
        Dim password_string As String
        password_string = ""
        Dim randomNum As New Random()
        Dim random_char As String
        Dim char_num As Integer

        For Each character As String In password
            char_num = Asc(character) * 23
            ' Random.Next excludes its upper bound, so codes run from 65 to 121: A to Z, the six
            ' symbols after Z, and a to y.
            random_char = Chr(randomNum.Next(65, 122))
            password_string = password_string + char_num.ToString + random_char
        Next

        Return password_string
    End Function


End Class
