Imports System.IO
Imports Microsoft.Win32
Imports Xunit

Public Class SlotTests
    Implements IDisposable

    Private ReadOnly work As String = Fixture.NewFolder()
    Private main As FileMyster.Main

    Public Sub New()
        If Directory.Exists(Window.Folder) Then Directory.Delete(Window.Folder, True)
        Directory.CreateDirectory(Window.Folder)
        File.WriteAllText(Window.Folder & "/log.html", Fixture.EmptyLog)
        Directory.CreateDirectory(work & "/dst")
        Fixture.WriteSettings(Window.Folder, {New Fixture.Slot(work & "/src", work & "/dst"), New Fixture.Slot(work & "/src", work & "/dst2", "txt;", "Two Way")})
        main = Window.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If FileMyster.My.MyProject.Forms.m_Main IsNot Nothing Then Window.Close()
        Directory.Delete(work, True)
    End Sub

    ' Fills the slot dialog when it shows, then presses OK.
    Private Sub OnDialog(fill As Action(Of FileMyster.slotDialog))
        Dim timer As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = FileMyster.My.MyProject.Forms.slotDialog
                                   If Not dialog.Visible Then Return
                                   timer.Stop()
                                   fill(dialog)
                                   dialog.okBtn.PerformClick()
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub AddSlotValidatesThenAppendsTheRow()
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
        Assert.Equal(3, main.DataGridView1.RowCount)
        Assert.Equal({"3", work & "/src", work & "/dst", "doc;txt;", "Half Mirror", "", "Off", ""},
                     Enumerable.Range(0, 8).Select(Function(c) CStr(main.DataGridView1(c, 2).Value)))
    End Sub

    <Fact>
    Public Sub EditSlotIsFilledFromTheRowAndRewritesIt()
        main.DataGridView1(12, 1).Value = "2231a2323b"
        main.DataGridView1(11, 1).Value = "me"
        main.DataGridView1(6, 1).Value = "Every 2 Hours"
        Dim seen As String = ""
        OnDialog(Sub(dialog)
                     seen = String.Join("|", dialog.incFileTypeTextbox.Text, dialog.twoWayRadioButton.Checked, dialog.userDefinedRadioBtn.Checked, dialog.syncFreqTextBox.Text, dialog.syncFreqCombo.SelectedItem, dialog.srcAuthUsername.Text, dialog.srcAuthPassword.Text)
                     dialog.excRadioButton.Checked = True
                     dialog.excFileTypeTextbox.Text = "tmp"
                     dialog.fullMirrorRadioButton.Checked = True
                 End Sub)
        main.DataGridView1.CurrentCell = main.DataGridView1(1, 1)
        main.EditSlotRightClickMenuItem.PerformClick()
        Assert.Equal("txt;|True|True|2|Hours|me|2231a2323b", seen)
        Assert.Equal("!tmp;", main.DataGridView1(3, 1).Value)
        Assert.Equal("Full Mirror", main.DataGridView1(4, 1).Value)
        Assert.Equal("2231a2323b", main.DataGridView1(12, 1).Value)
        Assert.Equal("Every 2 Hours", main.DataGridView1(6, 1).Value)
    End Sub

    <Fact>
    Public Sub RemoveSelectedSlotsRenumbers()
        main.SelectAllToolStripMenuItem.PerformClick()
        Assert.Equal(2, main.DataGridView1.SelectedRows.Count)
        main.DeselectAllToolStripMenuItem.PerformClick()
        Assert.Equal(0, main.DataGridView1.SelectedRows.Count)
        main.DataGridView1.Rows(0).Selected = True
        main.RemoveToolStripButton.PerformClick()
        Assert.Equal(1, main.DataGridView1.RowCount)
        Assert.Equal({"1", work & "/dst2"}, {main.DataGridView1(0, 0).Value, main.DataGridView1(2, 0).Value})
    End Sub

    <Fact>
    Public Sub SyncCopiesSelectedSlotsAndReports()
        main.SelectAllToolStripMenuItem.PerformClick()
        Window.Answer("OK")
        main.syncToolStripButton.PerformClick()
        Assert.False(main.SyncToolStripMenuItem.Enabled)
        Window.Pump(Function() Window.Messages.Count > 0)
        Window.Pump(Function() main.DataGridView1.Enabled)
        Assert.Equal({"2 Slot(s) Synced" & vbNewLine}, Window.Messages)
        Assert.Equal("alpha", File.ReadAllText(work & "/dst/a.txt"))
        Assert.True(File.Exists(work & "/dst/sub/b.doc"))
        Assert.True(File.Exists(work & "/src/back.txt"))
        Assert.False(File.Exists(work & "/dst2/sub/b.doc"))
        Assert.Equal(Today.ToString("dd/MM/yyyy"), CStr(main.DataGridView1(5, 0).Value).Substring(0, 10))
        Assert.Equal("Sync Completed", main.statusLabel.Text)
        Assert.True(main.SyncToolStripMenuItem.Enabled AndAlso main.syncToolStripButton.Enabled AndAlso Not main.StopSyncToolStripMenuItem.Enabled)
        Assert.Contains("Files Synced", File.ReadAllText(Window.Folder & "/log.html"))
    End Sub

    <Fact>
    Public Sub StopCancelsALongSync()
        For i = 1 To 3000
            File.WriteAllText(work & "/src/f" & i & ".txt", "x")
        Next
        main.DataGridView1.Rows(0).Selected = True
        main.syncToolStripButton.PerformClick()
        Window.Pump(Function() Directory.GetFiles(work & "/dst").Length > 10)
        main.StopSyncToolStripMenuItem.PerformClick()
        Window.Pump(Function() File.ReadAllText(Window.Folder & "/log.html").Contains("Cancelled"), 10)
        Assert.Contains("Syncing Operation Cancelled", File.ReadAllText(Window.Folder & "/log.html"))
        Assert.True(Directory.GetFiles(work & "/dst").Length < 3000)
        Assert.True(main.DataGridView1.Enabled AndAlso main.syncToolStripButton.Enabled)
    End Sub

    <Fact>
    Public Sub SaveWritesSlotsAndCloseAsks()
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
        Assert.Contains(",99,", saved)
    End Sub
End Class
