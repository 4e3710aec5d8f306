Imports System.IO
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' Unlike JobTests, each test here writes its own settings, or none, and opens and closes the
''' window itself. The constructor only clears Window.Folder.
''' </summary>
Public Class MainTests
    Implements IDisposable

    Private ReadOnly work As String = Fixture.NewFolder()

    Public Sub New()
        If Directory.Exists(Window.Folder) Then Directory.Delete(Window.Folder, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(work, True)
    End Sub

    ''' <summary>
    ''' The settings here differ from Fixture's defaults in window size, position, column 1 width,
    ''' column 3 visibility and toolbar style, so each value can be checked as restored. status is
    ''' the registry flag AutoSyncRunningLocksTheWindow sets to "1".
    ''' </summary>
    Private Sub WriteSlots(Optional status As String = "0")
        Directory.CreateDirectory(Window.Folder)
        File.WriteAllText(Window.Folder & "/log.html", Fixture.EmptyLog)
        Fixture.WriteSettings(Window.Folder, {New Fixture.Slot(work & "/src", work & "/dst", backupDel:=work & "/del", backupOver:=work & "/over", direction:="Full Mirror"),
                                              New Fixture.Slot(work & "/src", work & "/dst2", "txt;", "Two Way", "08:30, Weekly", "01/01/2030 08:30:00", su:="me", sp:="2231a2323b", du:="", dp:="")},
                              "<winsize>700,500</winsize><grids>0</grids><tablebg>-1,-657931</tablebg><loc>120,70</loc><tablefore>-9868951,-9868951</tablefore><trayicon>0</trayicon><columnswidth>31,160,150,80,53,145,80,115,130,130,22</columnswidth><columnvisible>True,True,True,False,True,True,True,True,True,False</columnvisible>",
                              "<dateformat>dd/MM/yyyy</dateformat><timeformat>HH:mm:ss</timeformat><updatecheck>0</updatecheck><toolbarstyle>1</toolbarstyle>")
        Registry.LocalMachine.CreateSubKey("SOFTWARE\filemyster").SetValue("status", status)
    End Sub

    <Fact>
    Public Sub FirstStartCreatesAndRegistersTheSettings()
        Dim settings = Registry.LocalMachine.CreateSubKey("SOFTWARE\filemyster")
        ' First start appends its settings folder to confPaths, so the earlier value is put back
        ' in Finally for the other tests.
        Dim confPaths = settings.GetValue("confPaths", "")
        Try
            Dim main = Window.Open()
            Assert.Equal(0, main.DataGridView1.RowCount)
            Assert.Equal(Fixture.EmptyLog, File.ReadAllText(Window.Folder & "/log.html"))
            Assert.Contains("<winsize>860,614</winsize>", File.ReadAllText(Window.Folder & "/fmconfig.xml"))
            ' The registered entry ends with a pipe, the same pipe-terminated list RunService
            ' builds.
            Assert.EndsWith("\FileMyster|", settings.GetValue("confPaths"))
            Window.Close()
        Finally
            settings.SetValue("confPaths", confPaths)
        End Try
    End Sub

    <Fact>
    Public Sub LaterStartShowsStoredSlotsLayoutAndPreferences()
        WriteSlots()
        Dim main = Window.Open()
        Assert.Equal(2, main.DataGridView1.RowCount)
        ' Column 10 is skipped. Column 5 (last sync) and columns 8 and 9 (backups) are empty for
        ' slot 2.
        Assert.Equal({"2", work & "/src", work & "/dst2", "txt;", "Two Way", "", "08:30, Weekly", "01/01/2030 08:30:00", "", "", "me", "2231a2323b"},
                     Enumerable.Range(0, 13).Where(Function(c) c <> 10).Select(Function(c) CStr(main.DataGridView1(c, 1).Value)))
        Assert.Equal(work & "/del", main.DataGridView1(8, 0).Value)
        Assert.Equal(New Drawing.Rectangle(120, 70, 700, 500), main.Bounds)
        Assert.Equal(160, main.DataGridView1.Columns(1).Width)
        Assert.False(main.DataGridView1.Columns(3).Visible)
        Assert.False(main.FileTypesView.Checked)
        Assert.True(main.IdView.Checked)
        ' Toolbar style 1 maps to Image, while PreferencesAreAppliedStoredAndReadBack shows that
        ' style 2 maps to Text.
        Assert.Equal(Windows.Forms.ToolStripItemDisplayStyle.Image, main.addToolStripButton.DisplayStyle)
        Assert.False(main.lockPic.Visible)
        Window.Close()
    End Sub

    <Fact>
    Public Sub CorruptSettingsAreReportedAndKept()
        Directory.CreateDirectory(Window.Folder)
        File.WriteAllText(Window.Folder & "/fmconfig.xml", "<FileMyster><src>")
        ' The "OK" passed to Open dismisses the corrupt-settings message. Saving, preferences and
        ' export then add no message of their own, so Single finds just that one.
        Dim main = Window.Open("OK")
        main.SaveChangesToolStripMenuItem.PerformClick()
        Window.OnOpen(Of FileMyster.Preferences)(Sub(dialog) dialog.okBtn.PerformClick())
        main.PreferencesToolStripMenuItem.PerformClick()
        Window.Pick(work & "/slots.xml")
        main.ExportSlotsToolStripMenuItem.PerformClick()
        Assert.Contains("corrupt", Window.Messages.Single())
        Window.Close()
        ' None of those actions, nor closing the window, may overwrite the corrupt file.
        Assert.Equal("<FileMyster><src>", File.ReadAllText(Window.Folder & "/fmconfig.xml"))
    End Sub

    <Fact>
    Public Sub AutoSyncRunningLocksTheWindow()
        WriteSlots("1")
        Try
            Dim main = Window.Open()
            Assert.True(main.lockPic.Visible AndAlso main.lockLabel.Visible)
            Assert.False(main.DataGridView1.Enabled OrElse main.syncToolStripButton.Enabled OrElse main.SyncToolStripMenuItem.Enabled OrElse main.StopSyncToolStripMenuItem.Enabled)
        Finally
            ' Status is reset in Finally, because a leftover "1" would lock the window in every
            ' later test.
            Registry.LocalMachine.CreateSubKey("SOFTWARE\filemyster").SetValue("status", "0")
            Window.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartUpCheckShowsANewerVersion()
        WriteSlots()
        ' Turning updatecheck on makes the window check for a newer version as it opens, and 1.2.3
        ' is newer than the app's version.
        File.WriteAllText(Window.Folder & "/fmconfig.xml", File.ReadAllText(Window.Folder & "/fmconfig.xml").Replace("<updatecheck>0<", "<updatecheck>1<"))
        File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "/filemysterpad.xml", "<XML_DIZ_INFO><Program_Info><Program_Version>1.2.3</Program_Version></Program_Info></XML_DIZ_INFO>")
        Dim main = Window.Open()
        Window.Pump(Function() main.updateBtn.Text <> "Checking for update")
        Assert.True(main.updateBtn.Visible)
        Assert.Equal("New version 1.2.3 is available", main.updateBtn.Text)
        Window.Close()
    End Sub
End Class
