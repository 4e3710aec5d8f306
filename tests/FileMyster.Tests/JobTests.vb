Imports System.IO
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' Every test opens the main window over a freshly written settings folder with two slots: row 0
''' copies src to dst One Way for all types, and row 1 syncs src with dst2 Two Way for "txt;" only.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test gets its own work tree.
    ''' </summary>
    Private ReadOnly work As String = Fixture.NewFolder()
    Private main As FileMyster.Main

    Public Sub New()
        ' Clearing Window.Folder first keeps settings and log entries from an earlier test from
        ' leaking in.
        If Directory.Exists(Window.Folder) Then Directory.Delete(Window.Folder, True)
        Directory.CreateDirectory(Window.Folder)
        File.WriteAllText(Window.Folder & "/log.html", Fixture.EmptyLog)
        ' NewFolder makes dst2 but not dst, and the first slot needs dst to exist to count as
        ' valid.
        Directory.CreateDirectory(work & "/dst")
        Fixture.WriteSettings(Window.Folder, {New Fixture.Slot(work & "/src", work & "/dst"), New Fixture.Slot(work & "/src", work & "/dst2", "txt;", "Two Way")})
        main = Window.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Some tests close the window themselves, so Close runs only while the form instance still
        ' exists.
        If FileMyster.My.MyProject.Forms.m_Main IsNot Nothing Then Window.Close()
        Directory.Delete(work, True)
    End Sub

    ' Fills the slot dialog when it shows, then presses OK.
    Private Sub OnDialog(fill As Action(Of FileMyster.slotDialog))
        ' The dialog opens modally inside the PerformClick that follows, so code after that click
        ' cannot reach it. A 20 ms UI timer, which still ticks during the modal loop, waits until
        ' the dialog is visible.
        Dim timer As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = FileMyster.My.MyProject.Forms.slotDialog
                                   If Not dialog.Visible Then Return
                                   ' Stopping before fill runs makes fill run once, even though
                                   ' fill itself presses OK and may keep the dialog open.
                                   timer.Stop()
                                   fill(dialog)
                                   dialog.okBtn.PerformClick()
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub AddSlotValidatesThenAppendsTheRow()
        ' OK is pressed three times. The missing dst gives "Invalid folders selected", include
        ' mode with no types gives the format error, and the timer's own final OK accepts the
        ' corrected types and Half Mirror. Answer supplies one OK per message box.
        OnDialog(Sub(dialog)
                     dialog.srcTextBox.Text = work & "/src"
                     dialog.dstTextBox.Text = work & "/missing"
                     Window.Answer("OK", "OK")
                     dialog.okBtn.PerformClick()
                     dialog.dstTextBox.Text = work & "/dst"
                     dialog.incRadioButton.Checked = True
                     dialog.okBtn.PerformClick()
                     dialog.incFileTypeTextbox.Text = "DOC;Txt"
                     dialog.halfMirrorRadioButton.Checked = True
                 End Sub)
        main.addToolStripButton.PerformClick()
        Assert.Equal({"Invalid folders selected", "Types field invalid, please make sure it has the following format, example: exe;pdf"}, Window.Messages)
        ' The new row is appended as id 3. The types "DOC;Txt" are expected to come out
        ' lower-cased with a trailing semicolon, and Off and empty sync dates are the defaults.
        Assert.Equal(3, main.DataGridView1.RowCount)
        Assert.Equal({"3", work & "/src", work & "/dst", "doc;txt;", "Half Mirror", "", "Off", ""},
                     Enumerable.Range(0, 8).Select(Function(c) CStr(main.DataGridView1(c, 2).Value)))
    End Sub

    <Fact>
    Public Sub EditSlotIsFilledFromTheRowAndRewritesIt()
        ' Columns 11 and 12 hold the source user and password, and column 6 holds the schedule.
        ' They are set on row 1 so the dialog must read them from the row.
        main.DataGridView1(12, 1).Value = "2231a2323b"
        main.DataGridView1(11, 1).Value = "me"
        main.DataGridView1(6, 1).Value = "Every 2 Hours"
        Dim seen As String = ""
        OnDialog(Sub(dialog)
                     ' Captures the dialog's starting state. "Every 2 Hours" is expected to split
                     ' into frequency 2 and unit Hours with the user-defined radio checked, and
                     ' the password text appears exactly as stored in the grid.
                     seen = String.Join("|", dialog.incFileTypeTextbox.Text, dialog.twoWayRadioButton.Checked, dialog.userDefinedRadioBtn.Checked, dialog.syncFreqTextBox.Text, dialog.syncFreqCombo.SelectedItem, dialog.srcAuthUsername.Text, dialog.srcAuthPassword.Text)
                     ' The reset button asks for confirmation and gets Yes. The check right after
                     ' it shows that column 7 (next sync) of the row already starts with today's
                     ' date before OK is pressed.
                     Window.Answer("Yes")
                     dialog.TabControl1.SelectedTab = dialog.TabPage2
                     dialog.rstBtn.PerformClick()
                     seen &= "|" & CStr(main.DataGridView1(7, 1).Value).Substring(0, 10)
                     ' Exclude mode is expected to store the types with a leading "!", so "tmp"
                     ' becomes "!tmp;".
                     dialog.excRadioButton.Checked = True
                     dialog.excFileTypeTextbox.Text = "tmp"
                     dialog.fullMirrorRadioButton.Checked = True
                 End Sub)
        main.DataGridView1.CurrentCell = main.DataGridView1(1, 1)
        main.EditSlotRightClickMenuItem.PerformClick()
        Assert.Equal("txt;|True|True|2|Hours|me|2231a2323b|" & Today.ToString("dd/MM/yyyy"), seen)
        Assert.Equal("!tmp;", main.DataGridView1(3, 1).Value)
        Assert.Equal("Full Mirror", main.DataGridView1(4, 1).Value)
        ' The password and schedule, which this edit does not touch, must survive the row being
        ' rewritten.
        Assert.Equal("2231a2323b", main.DataGridView1(12, 1).Value)
        Assert.Equal("Every 2 Hours", main.DataGridView1(6, 1).Value)
    End Sub

    <Fact>
    Public Sub RemoveSelectedSlotsRenumbers()
        ' Select all and deselect all are checked before the single-row removal, so the count
        ' afterwards shows that only row 0 was removed.
        main.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal(2, main.DataGridView1.SelectedRows.Count)
        main.DeselectAllToolStripMenuItem.PerformClick()
        Assert.Equal(0, main.DataGridView1.SelectedRows.Count)
        main.DataGridView1.Rows(0).Selected = True
        main.RemoveToolStripButton.PerformClick()
        Assert.Equal(1, main.DataGridView1.RowCount)
        ' The surviving row was slot 2 and is renumbered to id 1.
        Assert.Equal({"1", work & "/dst2"}, {main.DataGridView1(0, 0).Value, main.DataGridView1(2, 0).Value})
    End Sub

    <Fact>
    Public Sub SyncCopiesSelectedSlotsAndReports()
        ' the first sync starts the log; a folder in the way of Makefile fails its copy
        File.Delete(Window.Folder & "/log.html")
        ' D.TXT tests that slot 2's "txt;" filter ignores case. Makefile (no extension) and c.xt
        ' must stay out of dst2. The dst/Makefile folder makes slot 1's copy of that file fail
        ' without failing the whole slot.
        File.WriteAllText(work & "/src/D.TXT", "delta")
        File.WriteAllText(work & "/src/Makefile", "")
        File.WriteAllText(work & "/src/c.xt", "")
        Directory.CreateDirectory(work & "/dst/Makefile")
        main.SelectAllToolStripMenuItem.PerformClick()
        Window.Answer("OK")
        main.syncToolStripButton.PerformClick()
        ' The sync runs off the UI thread, so the menu is already disabled when the click returns.
        ' The pumps then wait for the summary box and for the grid to be re-enabled.
        Assert.False(main.SyncToolStripMenuItem.Enabled)
        Window.Pump(Function() Window.Messages.Count > 0)
        Window.Pump(Function() main.DataGridView1.Enabled)
        Assert.Equal({"2 Slot(s) Synced" & vbNewLine}, Window.Messages)
        Assert.Equal("alpha", File.ReadAllText(work & "/dst/a.txt"))
        Assert.True(File.Exists(work & "/dst/sub/b.doc"))
        ' Two Way copies back.txt from dst2 into src and D.TXT the other way, while the filter
        ' keeps b.doc, Makefile and c.xt out.
        Assert.True(File.Exists(work & "/src/back.txt") AndAlso File.Exists(work & "/dst2/D.TXT"))
        Assert.False(File.Exists(work & "/dst2/sub/b.doc") OrElse File.Exists(work & "/dst2/Makefile") OrElse File.Exists(work & "/dst2/c.xt"))
        ' Column 5 (last sync) of row 0 is stamped with today in the configured dd/MM/yyyy format.
        Assert.Equal(Today.ToString("dd/MM/yyyy"), CStr(main.DataGridView1(5, 0).Value).Substring(0, 10))
        Assert.Equal("Sync Completed", main.statusLabel.Text)
        Assert.True(main.SyncToolStripMenuItem.Enabled AndAlso main.syncToolStripButton.Enabled AndAlso Not main.StopSyncToolStripMenuItem.Enabled)
        Assert.Contains("Files Synced", File.ReadAllText(Window.Folder & "/log.html"))
        ' The failed Makefile copy must not appear as a table cell in the log.
        Assert.DoesNotContain("Makefile<td", File.ReadAllText(Window.Folder & "/log.html"))
        ' the reverse pass of a Two Way slot does not hide a failed forward pass
        main.DataGridView1(1, 1).Value = work & "/gone"
        Assert.Contains("Slot 2 Failed to Sync (Invalid Src/Dst Folders)", Sync(1))
        ' an error that stops the sync is shown and the window put back
        main.DataGridView1(13, 0).Value = Nothing
        Assert.StartsWith("Sync failed", Sync(0))
        Assert.True(main.syncToolStripButton.Enabled AndAlso Not main.totalProgress.Visible)
    End Sub

    ' Syncs the chosen rows and waits for the summary message.
    Private Function Sync(ParamArray rows() As Integer) As String
        ' Clearing Messages first lets Single return only this run's summary, and Single throws if
        ' the run shows more than one message. The pump waits for both conditions because the
        ' message box can appear before the grid is enabled again.
        main.DataGridView1.ClearSelection()
        For Each row In rows
            main.DataGridView1.Rows(row).Selected = True
        Next
        Window.Messages.Clear()
        Window.Answer("OK")
        main.SyncToolStripMenuItem.PerformClick()
        Window.Pump(Function() Window.Messages.Count > 0 AndAlso main.DataGridView1.Enabled)
        Return Window.Messages.Single()
    End Function

    <Fact>
    Public Sub MirrorsFiltersAndBackups()
        ' dst gets a file and a nested folder that src lacks, plus an a.txt an hour older than
        ' src's, so a Half Mirror must delete two items and overwrite one.
        File.WriteAllText(work & "/dst/old.txt", "old")
        Directory.CreateDirectory(work & "/dst/sub/gone")
        File.WriteAllText(work & "/dst/sub/gone/g.txt", "gone")
        File.WriteAllText(work & "/dst/a.txt", "stale")
        File.SetLastWriteTime(work & "/dst/a.txt", Now.AddHours(-1))
        Directory.CreateDirectory(work & "/del")
        Directory.CreateDirectory(work & "/over")
        For Each cell In {3, 4, 8, 9}
            ' Array.IndexOf pairs each cell with its value: 3 is "!doc;" (exclude doc), 4 is Half
            ' Mirror, 8 is the backup folder for deletions and 9 is the backup folder for
            ' overwrites.
            main.DataGridView1(cell, 0).Value = {"!doc;", "Half Mirror", work & "/del", work & "/over"}(Array.IndexOf({3, 4, 8, 9}, cell))
        Next
        Sync(0)
        Assert.Equal("alpha", File.ReadAllText(work & "/dst/a.txt"))
        Assert.False(File.Exists(work & "/dst/old.txt") OrElse File.Exists(work & "/dst/sub/b.doc"))
        ' The backups are found with AllDirectories because the test fixes only which folder gets
        ' each file, not the layout beneath it. Deleted files, including g.txt from the removed
        ' nested folder, go to del, and the stale a.txt goes to over.
        Assert.Equal("old", File.ReadAllText(Directory.GetFiles(work & "/del", "old.txt", SearchOption.AllDirectories).Single()))
        Assert.Equal("stale", File.ReadAllText(Directory.GetFiles(work & "/over", "a.txt", SearchOption.AllDirectories).Single()))
        Assert.Equal("gone", File.ReadAllText(Directory.GetFiles(work & "/del", "g.txt", SearchOption.AllDirectories).Single()))
        ' Full Mirror keeps what both sides hold: back.txt only in dst2 and sub only in src go
        For Each side In {"/src", "/dst2"}
            Directory.CreateDirectory(work & side & "/both/deep")
            File.WriteAllText(work & side & "/both/deep/c.txt", "gamma")
        Next
        ' ".*" drops the "txt;" filter so the Full Mirror acts on every file in slot 2.
        main.DataGridView1(3, 1).Value = ".*"
        main.DataGridView1(4, 1).Value = "Full Mirror"
        ' Making dst2's a.txt older forces the overwrite, which the next assert checks.
        File.WriteAllText(work & "/dst2/a.txt", "stale")
        File.SetLastWriteTime(work & "/dst2/a.txt", Now.AddHours(-1))
        Sync(1)
        Assert.Equal("alpha", File.ReadAllText(work & "/dst2/a.txt"))
        Assert.False(File.Exists(work & "/dst2/back.txt") OrElse Directory.Exists(work & "/src/sub"))
        Assert.True(File.Exists(work & "/src/both/deep/c.txt") AndAlso File.Exists(work & "/dst2/both/deep/c.txt"))
        Assert.Contains("Deleted Files From Destination", File.ReadAllText(Window.Folder & "/log.html"))
    End Sub

    <Fact>
    Public Sub ShareSlotsConnectWithTheStoredUser()
        Directory.CreateDirectory(work & "/bin")
        ' A fake Net script placed first on PATH appends its arguments to net.log, so the test can
        ' see which commands the sync runs for a share path without a real share. The chmod and
        ' /bin/sh make this test Unix-only.
        File.WriteAllText(work & "/bin/Net", "#!/bin/sh" & vbLf & "printf '%s\n' ""$*"" >> " & work & "/net.log" & vbLf)
        Process.Start("chmod", "+x " & work & "/bin/Net").WaitForExit()
        Dim pathVariable = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", work & "/bin:" & pathVariable)
        Try
            main.DataGridView1(1, 0).Value = "\\localhost\share"
            main.DataGridView1(11, 0).Value = "me"
            main.DataGridView1(12, 0).Value = "2576a2737Z"
            Assert.Contains("Slot 1 Failed to Sync", Sync(0))
        Finally
            ' PATH is restored even when the assert fails, so later tests find the real commands.
            Environment.SetEnvironmentVariable("PATH", pathVariable)
        End Try
        ' The share cannot be reached, yet net.log must hold a connect line with the user from
        ' column 11 followed by a /delete line, in that order.
        Assert.Equal({"Use \\localhost\share /user:me pw", "Use \\localhost\share /delete"}, File.ReadAllLines(work & "/net.log"))
    End Sub

    <Fact>
    Public Sub StopCancelsALongSync()
        ' 3000 files make the copy run long enough for the quit prompt and stop to happen
        ' mid-sync, and the pump waits until more than ten have landed.
        For i = 1 To 3000
            File.WriteAllText(work & "/src/f" & i & ".txt", "x")
        Next
        main.DataGridView1.Rows(0).Selected = True
        main.syncToolStripButton.PerformClick()
        Window.Pump(Function() Directory.GetFiles(work & "/dst").Length > 10)
        ' "No" declines the still-syncing quit prompt, so the window must stay visible. The second
        ' answer is for the second message the pump waits for.
        Window.Answer("No", "Cancel")
        main.ExitToolStripMenuItem.PerformClick()
        Window.Pump(Function() Window.Messages.Count = 2)
        Assert.Equal("Files are still syncing, are you sure you want to quit?", Window.Messages(0))
        Assert.True(main.Visible)
        main.StopSyncToolStripMenuItem.PerformClick()
        ' Cancelling is confirmed through the log, and fewer than 3000 files in dst shows the copy
        ' really stopped early.
        Window.Pump(Function() File.ReadAllText(Window.Folder & "/log.html").Contains("Cancelled"), 10)
        Assert.Contains("Syncing Operation Cancelled", File.ReadAllText(Window.Folder & "/log.html"))
        Assert.True(Directory.GetFiles(work & "/dst").Length < 3000)
        Assert.True(main.DataGridView1.Enabled AndAlso main.syncToolStripButton.Enabled)
        ' the sync thread ends before the window closes
        Dim syncing As Threading.Thread = GetType(FileMyster.Main).GetField("syThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)
        Window.Pump(Function() Not syncing.IsAlive)
    End Sub

    <Fact>
    Public Sub SaveWritesSlotsAndCloseAsks()
        ' Removing row 1 and saving writes count 1. The later removal of row 0 is never saved,
        ' because the close answers No.
        main.DataGridView1.Rows.RemoveAt(1)
        main.SaveChangesToolStripMenuItem.PerformClick()
        Assert.Contains("<count>1</count>", File.ReadAllText(Window.Folder & "/fmconfig.xml"))
        main.DataGridView1.Columns(2).Width = 99
        main.DataGridView1.Rows.RemoveAt(0)
        Window.Answer("Cancel")
        main.ExitToolStripMenuItem.PerformClick()
        Window.Pump()
        Assert.True(main.Visible)
        Window.Close("No")
        Dim saved = File.ReadAllText(Window.Folder & "/fmconfig.xml")
        Assert.Contains("<count>1</count>", saved)
        ' The column width is in the file even though the close declined to save, so layout is
        ' written on close whatever the answer about slots.
        Assert.Contains(",99,", saved)
    End Sub

    <Fact>
    Public Sub LogIsExportedAndCleared()
        File.AppendAllText(Window.Folder & "/log.html", "<body>entry</body> </html>")
        ' Pick supplies the path for the save dialog the export opens.
        Window.Pick(work & "/copy.html")
        main.exportToolStripButton.PerformClick()
        Assert.Equal(File.ReadAllText(Window.Folder & "/log.html"), File.ReadAllText(work & "/copy.html"))
        main.ClearToolStripMenuItem.PerformClick()
        ' Clearing the log rewrites it to exactly the empty header, dropping the appended body.
        Assert.Equal(Fixture.EmptyLog, File.ReadAllText(Window.Folder & "/log.html"))
    End Sub

    <Fact>
    Public Sub ExportedSlotsImportRenumbered()
        ' A changed password cell must be exported and imported unchanged.
        main.DataGridView1(12, 1).Value = "2231a"
        Window.Pick(work & "/slots.xml")
        main.ExportSlotsToolStripMenuItem.PerformClick()
        Window.Pick(work & "/slots.xml")
        main.ImportSlotsToolStripMenuItem.PerformClick()
        Assert.Equal(4, main.DataGridView1.RowCount)
        ' The imported copy of slot 2 (row 3) must equal row 1 in every compared column. Column 0
        ' is left out because the id is renumbered, and column 10 is not compared.
        For Each column In {1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 12, 13, 14}
            Assert.Equal(main.DataGridView1(column, 1).Value, main.DataGridView1(column, 3).Value)
        Next
        Assert.Equal("4", main.DataGridView1(0, 3).Value)
    End Sub

    <Fact>
    Public Sub PreferencesAreAppliedStoredAndReadBack()
        Window.OnOpen(Of FileMyster.Preferences)(Sub(dialog)
                                                     dialog.dateFormatBox.Text = "yyyy-MM-dd"
                                                     dialog.trayBox.Checked = True
                                                     dialog.updateBox.Checked = False
                                                     ' Index 2 in the toolbar style box is expected to
                                                     ' map to Text display style, and checking tray makes
                                                     ' the notify icon visible right away.
                                                     dialog.toolbarStyleBox.SelectedIndex = 2
                                                     dialog.okBtn.PerformClick()
                                                 End Sub)
        main.PreferencesToolStripMenuItem.PerformClick()
        Assert.Equal(Windows.Forms.ToolStripItemDisplayStyle.Text, main.syncToolStripButton.DisplayStyle)
        Assert.True(main.NotifyIcon1.Visible)
        ' With tray on, a single close is not enough. The first answer is Cancel and the second No
        ' before the window is reopened to read the stored preferences back.
        Window.Close("Cancel")
        Window.Close("No")
        main = Window.Open()
        Assert.Equal("yyyy-MM-dd", main.dateFormat)
        ' The time format was left alone, so it must still be the value the fixture wrote.
        Assert.Equal("HH:mm:ss", main.timeFormat)
        Assert.Equal(1, main.trayChecked)
        Assert.Equal(2, main.toolbarStyle)
    End Sub

    <Fact>
    Public Sub HeaderMenuShowsAndHidesColumns()
        ' Each header menu item toggles one column and its own check mark: FileTypesView for
        ' column 3 and backupDelFolderView for column 8, which the default layout hides.
        main.FileTypesView.PerformClick()
        Assert.False(main.DataGridView1.Columns(3).Visible OrElse main.FileTypesView.Checked)
        main.backupDelFolderView.PerformClick()
        Assert.True(main.DataGridView1.Columns(8).Visible AndAlso main.backupDelFolderView.Checked)
        main.FileTypesView.PerformClick()
        Assert.True(main.DataGridView1.Columns(3).Visible AndAlso main.FileTypesView.Checked)
        main.IdView.PerformClick()
        Window.Close("No")
        ' After IdView hides column 0, the saved flags show column 0 off, columns 3 and 8 on, and
        ' the last flag still off.
        Assert.Contains("<columnvisible>False,True,True,True,True,True,True,True,True,False</columnvisible>", File.ReadAllText(Window.Folder & "/fmconfig.xml"))
    End Sub

    <Fact>
    Public Sub TrayIconRestoresAndQuits()
        ' Xvfb has no window manager to minimize to, so the window is hidden as minimizing does
        main.Hide()
        main.OpenFileMysterToolStripMenuItem.PerformClick()
        Assert.True(main.Visible AndAlso main.WindowState = Windows.Forms.FormWindowState.Normal)
        Window.Answer("No")
        ' The quit prompt is answered No, and the assert accepts either a disposed or a hidden
        ' window.
        main.QuitFileMysterToolStripMenuItem.PerformClick()
        Window.Pump()
        Assert.True(main.IsDisposed OrElse Not main.Visible)
    End Sub

    <Theory>
    <InlineData("1.0.1", "New version 1.0.1 is available")>
    <InlineData("1.1.0", "New version 1.1.0 is available")>
    <InlineData("2.0.0", "New version 2.0.0 is available")>
    <InlineData("1.0.0", "FileMyster is up to date")>
    <InlineData("0.9.9", "FileMyster is up to date")>
    <InlineData("", "Could not contact update server")>
    Public Sub CheckForUpdateComparesTheServersVersion(version As String, expected As String)
        ' The test writes the version document beside the test binaries, and an empty version
        ' deletes it so the check finds no version.
        Dim pad = AppDomain.CurrentDomain.BaseDirectory & "/filemysterpad.xml"
        File.Delete(pad)
        If version <> "" Then File.WriteAllText(pad, "<XML_DIZ_INFO><Program_Info><Program_Version>" & version & "</Program_Version></Program_Info></XML_DIZ_INFO>")
        ' Only the up-to-date and failed cases show a message box. A newer version is reported on
        ' updateBtn instead.
        If Not expected.StartsWith("New") Then Window.Answer("OK")
        main.CheckForUpdateToolStripMenuItem.PerformClick()
        ' The check finishes asynchronously, so the pump waits for either a message or the button
        ' text to change.
        Window.Pump(Function() Window.Messages.Count > 0 OrElse main.updateBtn.Text <> "Checking for update")
        If expected.StartsWith("New") Then
            Assert.True(main.updateBtn.Visible)
            Assert.Equal(expected, main.updateBtn.Text)
        Else
            Assert.StartsWith(expected, Window.Messages.Single())
            Assert.False(main.updateBtn.Visible)
        End If
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTheVersion()
        Dim shown As String = ""
        Window.OnOpen(Of FileMyster.About)(Sub(about)
                                               shown = about.Text & "|" & about.LabelVersion.Text
                                               about.Close()
                                           End Sub)
        main.AboutFileMysterToolStripMenuItem.PerformClick()
        Assert.Equal("About FileMyster|Version 1.0.0", shown)
    End Sub
End Class
