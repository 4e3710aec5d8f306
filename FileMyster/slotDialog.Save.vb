Option Explicit On
Imports System.IO

Partial Public Class slotDialog
    Inherits Form

    ''' <summary>
    ''' Reads the dialog in a fixed order. It lowers the include list, computes the format and
    ''' period flags and runs the checks. It then clears disabled options, finishes the selected
    ''' list, writes Main.DataGridView1 and closes. The Close raises FormClosed, which empties the
    ''' fields, so every read of them must come before it.
    ''' </summary>
    Private Sub okBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okBtn.Click
        ' Moving focus here raises Leave on whichever control had it, before any field is read.
        srcTextBox.Select()

        ' This runs before validation, so the box shows the lowered text even if the dialog then
        ' refuses to close. Only the include list is lowered.
        incFileTypeTextbox.Text = incFileTypeTextbox.Text.ToLower()

        ' Both flags use 1 for valid and 0 for invalid. validPeriod is worked out on every save
        ' but is consulted only for a user-defined schedule that is switched on.
        Dim validFormat As Integer = 1
        Dim validPeriod As Integer = 1
        ' charr serves as the index of both scans.
        Dim charr As Integer

        ' Each list may hold only letters, digits and ";". Spaces, dots and wildcards fail, so
        ' "exe;pdf" passes but ".exe" or "exe; pdf" does not. Both boxes are checked whichever
        ' filter mode is selected, so leftover text in the unused box also blocks saving. An empty
        ' box passes here and is caught below only if its mode is selected.
        For charr = 0 To incFileTypeTextbox.Text.Length - 1
            ' Char.IsLetterOrDigit accepts any Unicode letter or digit, so accented letters pass.
            ' Empty entries between separators also pass, as in "exe;;pdf".
            If (Char.IsLetterOrDigit(incFileTypeTextbox.Text, charr) = False) And (incFileTypeTextbox.Text(charr) = ";") = False Then
                validFormat = 0
                Exit For
            End If
        Next

        ' Runs even after the include list has failed, since validFormat only ever goes from 1 to
        ' 0.
        For charr = 0 To excFileTypeTextbox.Text.Length - 1
            If (Char.IsLetterOrDigit(excFileTypeTextbox.Text, charr) = False) And (excFileTypeTextbox.Text(charr) = ";") = False Then
                validFormat = 0
                Exit For
            End If
        Next

        ' Blank, unreadable, beyond Integer or below 1 all mark the period invalid. For example,
        ' "15" passes, while "0" and "1.5" fail. Integer.Parse throws on what it cannot read, and
        ' the catch turns that into invalid instead of an error.
        If syncFreqTextBox.Text.Length > 0 Then
            Try
                ' Integer.Parse reads with the current culture and allows surrounding spaces and a
                ' leading sign. So " 15 " and "+15" pass, while "-3" parses but fails this test.
                If Integer.Parse(syncFreqTextBox.Text) < 1 Then
                    validPeriod = 0
                End If
            Catch ex As Exception
                validPeriod = 0
            End Try
        Else
            validPeriod = 0
        End If

        ' Checks run in this order, only the first failure is shown, and nothing is written until
        ' all pass. Either folder failing fails the pair. A path starting with \\ skips the
        ' existence check and is accepted as typed. The two backup folders below have no such
        ' exemption and must exist.
        If (Directory.Exists(srcTextBox.Text) = False And srcTextBox.Text.StartsWith("\\") = False) Or (Directory.Exists(dstTextBox.Text) = False And dstTextBox.Text.StartsWith("\\") = False) Then
            ' Directory.Exists returns False for an empty path, so a blank source or destination
            ' fails here.
            MsgBox("Invalid folders selected", MsgBoxStyle.Critical)

        ElseIf deletedChkBox.Checked = True And Directory.Exists(deletedTextBox.Text) = False Then
            ' The backup folders are tested only when their box is checked. Unchecked ones are
            ' emptied further down.
            MsgBox("Invalid backup delete folder selected", MsgBoxStyle.Critical)

        ElseIf overwrittenChkBox.Checked = True And Directory.Exists(overwrittenTextBox.Text) = False Then
            MsgBox("Invalid backup overwritten folder selected", MsgBoxStyle.Critical)

        ElseIf (srcUserAuthRadioBtn.Checked = True And srcTextBox.Text.StartsWith("\\") = True And (srcAuthUsername.Text.Replace(" ", "") = "" Or srcAuthPassword.Text.Replace(" ", "") = "")) Then
            ' Reached when user authentication is picked for a source starting with \\ and the
            ' username or password is empty once spaces are removed, so "   " counts as empty. A
            ' local source skips this test.
            MsgBox("Source user authentication not set properly", MsgBoxStyle.Critical)

        ElseIf (dstUserAuthRadioBtn.Checked = True And dstTextBox.Text.StartsWith("\\") = True And (dstAuthUsername.Text.Replace(" ", "") = "" Or dstAuthPassword.Text.Replace(" ", "") = "")) Then
            ' Same test for the destination.
            MsgBox("Destination user authentication not set properly", MsgBoxStyle.Critical)

        ElseIf (incRadioButton.Checked = True And incFileTypeTextbox.Text.Replace(" ", "") = "") Or (excRadioButton.Checked = True And excFileTypeTextbox.Text.Replace(" ", "") = "") Or validFormat = 0 Then
            ' One message covers both an empty list in the selected mode and any bad character
            ' found above in either list.
            MsgBox("Types field invalid, please make sure it has the following format, example: exe;pdf", MsgBoxStyle.Critical)

        ElseIf userDefinedRadioBtn.Checked = True And schCheck.Checked = True And validPeriod = 0 Then
            ' A period is required only here. With a fixed time or with the schedule off, the
            ' period box is never checked.
            MsgBox("User defined sync period invalid, it must be a number larger than zero", MsgBoxStyle.Critical)

        Else
            ' Options that are switched off are emptied before the row is built. This way the row
            ' never keeps a backup folder or credentials for a disabled option.
            If Not overwrittenChkBox.Checked Then
                overwrittenTextBox.Text = String.Empty
            End If

            If Not deletedChkBox.Checked Then
                deletedTextBox.Text = String.Empty
            End If

            If srcUserAuthRadioBtn.Checked = False Then
                ' Credentials are dropped whenever the service option is chosen, whatever the
                ' path. Since encryptPassword returns an empty string for an empty one, the stored
                ' password columns end up blank as well.
                srcAuthUsername.Text = String.Empty
                srcAuthPassword.Text = String.Empty
            End If

            If dstUserAuthRadioBtn.Checked = False Then
                dstAuthUsername.Text = String.Empty
                dstAuthPassword.Text = String.Empty
            End If

            ' Only the selected list gets a trailing ";", so every stored list ends in one. For
            ' example, "exe;pdf" becomes "exe;pdf;". A list already ending in ";" is left
            ' unchanged.
            If incRadioButton.Checked = True And incFileTypeTextbox.Text.EndsWith(";") = False Then
                ' Because of the ElseIf, only the list of the selected mode is finished, and in
                ' all-types mode neither list is touched.
                incFileTypeTextbox.Text += ";"
                incFileTypeTextbox.Text = incFileTypeTextbox.Text.Replace(" ", "")

            ElseIf excRadioButton.Checked = True And excFileTypeTextbox.Text.EndsWith(";") = False Then
                excFileTypeTextbox.Text += ";"
                excFileTypeTextbox.Text = excFileTypeTextbox.Text.Replace(" ", "")
            End If

            ' Mode 0 appends a new row built from the inputs. Any other value rewrites the
            ' existing row at index row in place, leaving columns 0, 5 and 10 as they are.
            If mode = 0 Then
                ' The 36 Add calls below differ only in columns 3, 4, 6 and 7. A change to any
                ' other column has to be repeated in each of them and in the edit branch.
                If schCheck.Checked = True Then
                    ' The nesting tests schCheck, then scheduleRadioBtn, then the filter radios,
                    ' then the direction radios. When the schedule is on and scheduleRadioBtn is
                    ' not checked, control goes to the user-defined Adds further down, which test
                    ' the filter radios again without reading userDefinedRadioBtn.
                    If scheduleRadioBtn.Checked = True Then
                        If allRadioButton.Checked = True Then
                            ' Column 4 takes the caption of oneWayRadioButton or
                            ' twoWayRadioButton, but the literal "Half Mirror" or "Full Mirror"
                            ' for the mirror modes. Renaming a direction button therefore changes
                            ' what new rows of that direction store.
                            If oneWayRadioButton.Checked = True Then
                                ' Row layout shared by every Add and by the edit branch: 0
                                ' position, 1 source, 2 destination, 3 type filter, 4 direction, 5
                                ' left blank, 6 schedule text, 7 next run time, 8 deleted-files
                                ' backup folder, 9 overwritten-files backup folder, 10
                                ' My.Resources.empty, 11 and 12 source user and encrypted
                                ' password, 13 and 14 the same for the destination. The edit
                                ' branch writes by these indexes.
                                With Main.DataGridView1.Rows
                                    ' Column 0 is RowCount + 1 as text, so a grid reporting three
                                    ' rows gives "4". The hourCombo and minCombo items must be
                                    ' values ParseExact accepts for HH and mm, such as 08 and 30,
                                    ' or this line throws. With those, column 6 reads "08:30, "
                                    ' followed by the freqCombo item. Column 7 is dated today even
                                    ' when the picked time has already passed.
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", oneWayRadioButton.Text, "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            ElseIf halfMirrorRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    ' The whole value array, including the ParseExact result for
                                    ' column 7, is built before Add runs, so a throw there adds no
                                    ' row.
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", "Half Mirror", "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            ElseIf fullMirrorRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    ' TabPage3_Enter shows the deleted-files folder controls for
                                    ' this mode and for half mirror, so column 8 can carry a
                                    ' folder here.
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", "Full Mirror", "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            Else
                                With Main.DataGridView1.Rows
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", twoWayRadioButton.Text, "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            End If

                        ElseIf incRadioButton.Checked = True Then
                            ' Include mode stores the list as entered, lowered and ending in ";",
                            ' e.g. "exe;pdf;".
                            If oneWayRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    ' incFileTypeTextbox.Text already carries the trailing ";"
                                    ' that was added before the mode test.
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, oneWayRadioButton.Text, "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            ElseIf halfMirrorRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    ' Apart from the first Add, only columns 3 and 4 differ here:
                                    ' the include list and the literal "Half Mirror".
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, "Half Mirror", "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            ElseIf fullMirrorRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, "Full Mirror", "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            Else
                                With Main.DataGridView1.Rows
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, twoWayRadioButton.Text, "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            End If

                        ElseIf excRadioButton.Checked = True Then
                            ' Exclude mode stores the same kind of list behind a "!", e.g.
                            ' "!exe;pdf;". All mode stores ".*" instead.
                            If oneWayRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    ' The "!" is added to the row value only, so the box keeps the
                                    ' plain list.
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, oneWayRadioButton.Text, "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            ElseIf halfMirrorRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, "Half Mirror", "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            ElseIf fullMirrorRadioButton.Checked = True Then
                                With Main.DataGridView1.Rows
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, "Full Mirror", "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            Else
                                With Main.DataGridView1.Rows
                                    .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, twoWayRadioButton.Text, "", hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                                End With

                            End If

                        End If

                    ElseIf allRadioButton.Checked = True Then
                        ' For a user-defined period, column 6 reads e.g. "Every 15 Minutes".
                        ' Column 7 is the current moment, whereas the edit branch sets it one
                        ' period ahead.
                        If oneWayRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                ' Column 6 takes the period text exactly as typed, so "+15" with
                                ' Minutes is stored as "Every +15 Minutes".
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", oneWayRadioButton.Text, "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf halfMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                ' Column 7 here is a single ToString with Main.dateFormat and
                                ' Main.timeFormat joined by a space. The fixed-time Adds format
                                ' date and time separately, but both give date, space, time, the
                                ' pattern the edit branch parses.
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", "Half Mirror", "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf fullMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", "Full Mirror", "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        Else
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", twoWayRadioButton.Text, "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With
                        End If

                    ElseIf incRadioButton.Checked = True Then
                        If oneWayRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                ' The unit in column 6 is the syncFreqCombo item text, the same
                                ' item the edit branch tests by name when it computes the next
                                ' run.
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, oneWayRadioButton.Text, "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf halfMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, "Half Mirror", "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf fullMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, "Full Mirror", "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        Else
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, twoWayRadioButton.Text, "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        End If


                    ElseIf excRadioButton.Checked = True Then
                        If oneWayRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                ' With an exclude list and a user-defined period, column 3 gets
                                ' the "!" prefix as in the fixed-time Adds.
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, oneWayRadioButton.Text, "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf halfMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, "Half Mirror", "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf fullMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, "Full Mirror", "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        Else
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, twoWayRadioButton.Text, "", "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem, DateTime.Now.ToString(Main.dateFormat + " " + Main.timeFormat), deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        End If

                    End If

                Else
                    ' With the schedule off, column 6 is "Off" and column 7 is blank. A later edit
                    ' reads that blank as having no stored date.
                    If allRadioButton.Checked = True Then
                        If oneWayRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                ' Nothing from the schedule controls reaches this row, so the
                                ' combo picks and the period text are dropped.
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", oneWayRadioButton.Text, "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf halfMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", "Half Mirror", "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf fullMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", "Full Mirror", "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        Else
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, ".*", twoWayRadioButton.Text, "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        End If

                    ElseIf incRadioButton.Checked = True Then
                        If oneWayRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, oneWayRadioButton.Text, "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf halfMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, "Half Mirror", "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf fullMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, "Full Mirror", "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        Else
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, incFileTypeTextbox.Text, twoWayRadioButton.Text, "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        End If

                    ElseIf excRadioButton.Checked = True Then
                        If oneWayRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, oneWayRadioButton.Text, "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf halfMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, "Half Mirror", "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        ElseIf fullMirrorRadioButton.Checked = True Then
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, "Full Mirror", "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        Else
                            With Main.DataGridView1.Rows
                                .Add(New Object() {(Main.DataGridView1.RowCount + 1).ToString(), srcTextBox.Text, dstTextBox.Text, "!" + excFileTypeTextbox.Text, twoWayRadioButton.Text, "", "Off", "", deletedTextBox.Text, overwrittenTextBox.Text, My.Resources.empty, srcAuthUsername.Text, encryptPassword(srcAuthPassword.Text), dstAuthUsername.Text, encryptPassword(dstAuthPassword.Text)})
                            End With

                        End If

                    End If

                End If

            Else
                ' Column 0 keeps the row's position; only the columns below are rewritten.
                Main.DataGridView1.Item(1, row).Value = srcTextBox.Text
                ' Source and destination are overwritten on every edit, even when unchanged.
                Main.DataGridView1.Item(2, row).Value = dstTextBox.Text

                ' If none of the three filter radios is checked, column 3 keeps its old value.
                If allRadioButton.Checked = True Then
                    Main.DataGridView1.Item(3, row).Value = ".*"
                ElseIf incRadioButton.Checked = True Then
                    Main.DataGridView1.Item(3, row).Value = incFileTypeTextbox.Text
                ElseIf excRadioButton.Checked = True Then
                    Main.DataGridView1.Item(3, row).Value = "!" + excFileTypeTextbox.Text
                End If

                If schCheck.Checked = True Then
                    ' Same split as the Add calls: scheduleRadioBtn checked means a fixed time,
                    ' and any other state is user-defined.
                    If scheduleRadioBtn.Checked = True Then
                        ' Only a change of time is applied here. A stored run time keeps its own
                        ' date and takes the new hour and minute. For example, a run stored for
                        ' some day at 09:00 becomes that same day at 18:15 when 18 and 15 are
                        ' picked. An empty cell, left by a schedule that was off, starts from
                        ' today. Stored text must parse with Main.dateFormat, a space and
                        ' Main.timeFormat, or ParseExact throws.
                        If Main.DataGridView1.Item(7, row).Value <> (DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat)) Then
                            ' The outer test skips the rewrite when the cell already holds today
                            ' with the picked time, so saving an unchanged job dated today leaves
                            ' it as it is.
                            If Main.DataGridView1.Item(7, row).Value <> String.Empty Then
                                ' ParseExact with Nothing as provider uses the current culture, as
                                ' the ToString calls do. Preferences can change Main.dateFormat
                                ' and Main.timeFormat, after which cells written under the old
                                ' formats no longer match this pattern.
                                Main.DataGridView1.Item(7, row).Value = DateTime.ParseExact(Main.DataGridView1.Item(7, row).Value.ToString, Main.dateFormat + " " + Main.timeFormat, Nothing).ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat)
                            Else
                                Main.DataGridView1.Item(7, row).Value = DateTime.Now.ToString(Main.dateFormat) + " " + DateTime.ParseExact(CStr(hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ":00"), "HH:mm:ss", Nothing).ToString(Main.timeFormat)

                            End If
                        End If

                        ' Column 6 is rewritten on every save, so a change of frequency alone
                        ' takes effect even when column 7 stays.
                        Main.DataGridView1.Item(6, row).Value = hourCombo.SelectedItem + ":" + minCombo.SelectedItem + ", " + freqCombo.SelectedItem
                    Else
                        ' The next run is one period from now. Only "Minutes" and "Hours" are
                        ' matched by name, and any other item is taken as days. CDbl reads with
                        ' the current culture. For a user-defined job the value was checked above
                        ' to be a whole number of at least 1. For example, 90 with Minutes puts
                        ' the next run 90 minutes ahead.
                        If syncFreqCombo.SelectedItem = "Minutes" Then
                            ' Column 7 is rewritten on every save of a user-defined job, changed
                            ' or not, so saving always moves the next run one period past the
                            ' moment of saving.
                            Main.DataGridView1.Item(7, row).Value = DateTime.Now.AddMinutes(CDbl(syncFreqTextBox.Text)).ToString(Main.dateFormat + " " + Main.timeFormat)
                        ElseIf syncFreqCombo.SelectedItem = "Hours" Then
                            ' For example, 2 with Hours puts the next run two hours after saving.
                            Main.DataGridView1.Item(7, row).Value = DateTime.Now.AddHours(CDbl(syncFreqTextBox.Text)).ToString(Main.dateFormat + " " + Main.timeFormat)
                        Else
                            ' For example, 3 with a days item puts the next run three days after
                            ' saving.
                            Main.DataGridView1.Item(7, row).Value = DateTime.Now.AddDays(CDbl(syncFreqTextBox.Text)).ToString(Main.dateFormat + " " + Main.timeFormat)
                        End If

                        ' As in the Add path, the period text goes in as typed.
                        Main.DataGridView1.Item(6, row).Value = "Every " + syncFreqTextBox.Text + " " + syncFreqCombo.SelectedItem
                    End If
                Else
                    ' Turning the schedule off clears the next run time, so a later edit with a
                    ' fixed time starts again from today.
                    Main.DataGridView1.Item(7, row).Value = ""
                    Main.DataGridView1.Item(6, row).Value = "Off"
                End If

                ' The two backup folders and the source username are written even when blank, so a
                ' disabled option cleared above also clears its stored value.
                Main.DataGridView1.Item(8, row).Value = deletedTextBox.Text
                Main.DataGridView1.Item(9, row).Value = overwrittenTextBox.Text
                Main.DataGridView1.Item(11, row).Value = srcAuthUsername.Text

                ' The cell holds the encrypted form, so the box is compared with the cell instead
                ' of always being encrypted. A box that still shows the stored value is left alone
                ' and is not encrypted twice. Any different entry is encrypted and replaces the
                ' cell, including the blank set above when authentication is off.
                If srcAuthPassword.Text <> Main.DataGridView1.Item(12, row).Value Then
                    ' For example, typing "ab" as a new password stores 2231, a random character,
                    ' 2254 and another random character.
                    Main.DataGridView1.Item(12, row).Value = encryptPassword(srcAuthPassword.Text)
                End If

                ' The destination credentials follow the same rule as the source pair above.
                Main.DataGridView1.Item(13, row).Value = dstAuthUsername.Text

                If dstAuthPassword.Text <> Main.DataGridView1.Item(14, row).Value Then
                    Main.DataGridView1.Item(14, row).Value = encryptPassword(dstAuthPassword.Text)
                End If

                ' Column 4 uses the same mapping as the Add calls: button captions for one-way and
                ' two-way, fixed text for the mirror modes, and the Else for any other state.
                If oneWayRadioButton.Checked = True Then
                    Main.DataGridView1.Item(4, row).Value = oneWayRadioButton.Text
                ElseIf halfMirrorRadioButton.Checked = True Then
                    Main.DataGridView1.Item(4, row).Value = "Half Mirror"
                ElseIf fullMirrorRadioButton.Checked = True Then
                    Main.DataGridView1.Item(4, row).Value = "Full Mirror"
                Else
                    Main.DataGridView1.Item(4, row).Value = twoWayRadioButton.Text
                End If
            End If

            ' This is reached only when every check passed. After a failure the dialog stays open
            ' with the entered values.
            Me.Close()
        End If
    End Sub
End Class
