Imports System.IO
Imports FileMysterConsole
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests drive Module1.Main through a redirected Console, and the assembly attribute turns
''' off parallel runs. That is needed because Console streams and Module1.path are shared by the
''' whole process.
''' </summary>
Public Class ConsoleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own folder.
    ''' </summary>
    Private ReadOnly folder As String = Fixture.NewFolder()

    Public Sub New()
        Module1.path = folder
        ' The first slot relies on the Slot defaults, which the view test expects as ".*", One
        ' Way, "-" and Off.
        Fixture.WriteSettings(folder, {New Fixture.Slot(folder & "/src", folder & "/dst"), New Fixture.Slot(folder & "/src", folder & "/dst2", "txt;", "Two Way")})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The folder is deleted recursively, which removes the copies, the log and any backups.
        Directory.Delete(folder, True)
    End Sub

    ' Runs the console as a user does: the first command from the command line, the rest typed.
    Private Shared Function Run(first As String, Optional typed As String = "") As String
        Dim output As New StringWriter
        ' The trailing "exit" ends the console's read loop after the typed commands; without it
        ' Main would wait on input that never comes.
        Console.SetIn(New StringReader(typed & "exit" & vbLf))
        Console.SetOut(output)
        Module1.Main({first})
        ' Standard output is pointed back at the real console so that later writes do not land in
        ' a StringWriter that is no longer read.
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Return output.ToString
    End Function

    <Fact>
    Public Sub ViewShowsAllOrChosenSlotsAndUsage()
        Dim all = Run("view -a")
        Assert.Contains("Slot 1: " & folder & "/src, " & folder & "/dst, .*, One Way, -, Off", all)
        Assert.Contains("Slot 2: " & folder & "/src, " & folder & "/dst2, txt;, Two Way", all)
        Dim chosen = Run("view -2,1,7")
        ' Slots are printed in the order they are asked for, not by number, and a missing number
        ' is reported rather than failing the command.
        Assert.True(chosen.IndexOf("Slot 2:") < chosen.IndexOf("Slot 1:"))
        Assert.Contains("Slot 7 doesn't exist", chosen)
        Assert.Contains("Usage: view -s", Run("view -x"))
    End Sub

    <Fact>
    Public Sub SyncCopiesTheSlotsAndLogsThem()
        ' the first sync starts the log; a folder in the way of Makefile fails its copy
        File.Delete(folder & "/log.html")
        ' "D.TXT" checks that the txt filter ignores case, and "c.xt" checks that it matches the
        ' whole extension rather than a suffix.
        File.WriteAllText(folder & "/src/D.TXT", "delta")
        File.WriteAllText(folder & "/src/Makefile", "")
        File.WriteAllText(folder & "/src/c.xt", "")
        ' A directory named Makefile in the destination makes that file's copy fail, and the
        ' failed file must not appear in the log.
        Directory.CreateDirectory(folder & "/dst/Makefile")
        ' "sync -a" comes from the command line and "sync -2" is typed, which covers both input
        ' paths.
        Dim output = Run("sync -a", "sync -2" & vbLf)
        Assert.Contains("Syncing Slot 1... Completed", output)
        Assert.Contains("Syncing Slot 2... Completed", output)
        Assert.Equal("alpha", File.ReadAllText(folder & "/dst/a.txt"))
        Assert.True(File.Exists(folder & "/dst/sub/b.doc"))
        ' slot 2 takes only .txt files, both ways
        Assert.True(File.Exists(folder & "/dst2/a.txt") AndAlso File.Exists(folder & "/dst2/D.TXT"))
        Assert.False(File.Exists(folder & "/dst2/sub/b.doc") OrElse File.Exists(folder & "/dst2/Makefile") OrElse File.Exists(folder & "/dst2/c.xt"))
        Assert.True(File.Exists(folder & "/src/back.txt"))
        Dim log = File.ReadAllText(folder & "/log.html")
        Assert.Contains("<b>Source: </b>" & folder & "/src\", log)
        Assert.Contains("2 Files Synced", log)
        Assert.Contains("No Files Were Synced", log)
        Assert.DoesNotContain("Makefile<td", log)
        Assert.Contains("usage: sync -s", Run("sync -ab"))
        ' the reverse pass of a Two Way slot does not hide a failed forward pass
        Fixture.WriteSettings(folder, {New Fixture.Slot(folder & "/gone", folder & "/dst2", direction:="Two Way")})
        Assert.Contains("Syncing Slot 1...  Failed to Sync (Invalid Src/Dst Folders)", Run("sync -1"))
    End Sub

    <Fact>
    Public Sub LogIsClearedOnlyOnYes()
        Run("sync -1")
        ' Only an answer of "yes", in any case, clears the log. "no" cancels and leaves it intact,
        ' and any other answer is reported as wrong.
        Assert.Contains("Log clear cancelled", Run("log -c", "no" & vbLf))
        Assert.Contains("Files Synced", File.ReadAllText(folder & "/log.html"))
        Assert.Contains("wrong answer", Run("log -c", "maybe" & vbLf))
        Assert.Contains("Log cleared", Run("log -c", "YES" & vbLf))
        ' A cleared log is reset to the fixture's empty-log text, not deleted.
        Assert.Equal(Fixture.EmptyLog, File.ReadAllText(folder & "/log.html"))
        Assert.Contains("Log is empty", Run("log -v"))
        Assert.Contains("Usage: log -[v][c]", Run("log"))
    End Sub

    <Fact>
    Public Sub HelpExitAndUnknownCommands()
        Dim output = Run("HELP", "frobnicate" & vbLf)
        ' Commands are matched regardless of case, and the echoed command appears in lower case.
        Assert.StartsWith("help" & Environment.NewLine, output)
        Assert.Contains("SYNC" & vbTab & vbTab & "Synchronize selected slots currently in FileMyster", output)
        Assert.Contains("command doesn't exist", output)
        ' After the typed "exit", the output ends with a final prompt followed by two line breaks.
        Assert.EndsWith("FileMyster Console>" & Environment.NewLine & Environment.NewLine, output)
    End Sub

    <Fact>
    Public Sub MirrorsRemoveWhatTheSourceLacks()
        ' sub/gone exists only on the destination side, so the Half Mirror slot has to remove it
        ' and keep a copy under the backup folder.
        Directory.CreateDirectory(folder & "/dst2/sub/gone")
        File.WriteAllText(folder & "/dst2/sub/gone/g.txt", "gone")
        For Each side In {"/src", "/dst3"}
            Directory.CreateDirectory(folder & side & "/sub/deep")
            File.WriteAllText(folder & side & "/sub/deep/c.txt", "gamma")
            File.WriteAllText(folder & side & "/a.txt", "alpha")
        Next
        ' "!doc;" takes everything except .doc files, and the second slot mirrors .txt files only.
        Fixture.WriteSettings(folder, {New Fixture.Slot(folder & "/src", folder & "/dst2", "!doc;", "Half Mirror", backupDel:=folder & "/del"),
                                       New Fixture.Slot(folder & "/src", folder & "/dst3", "txt;", "Full Mirror")})
        Dim output = Run("sync -1,2")
        Assert.Contains("Syncing Slot 1... Completed", output)
        Assert.Equal("alpha", File.ReadAllText(folder & "/dst2/a.txt"))
        Assert.False(File.Exists(folder & "/dst2/back.txt") OrElse File.Exists(folder & "/dst2/sub/b.doc") OrElse Directory.Exists(folder & "/dst2/sub/gone"))
        Assert.Contains("2 Files/Folders Deleted", File.ReadAllText(folder & "/log.html"))
        ' The deleted g.txt must land exactly once somewhere under the backup folder, whatever
        ' subfolder layout is used there.
        Assert.Equal("gone", File.ReadAllText(Directory.GetFiles(folder & "/del", "g.txt", SearchOption.AllDirectories).Single()))
        ' Full Mirror keeps a nested folder that both sides hold
        Assert.Contains("Syncing Slot 2... Completed", output)
        ' Full Mirror must leave nested files alone when both sides already hold them.
        Assert.True(File.Exists(folder & "/src/sub/deep/c.txt") AndAlso File.Exists(folder & "/dst3/sub/deep/c.txt"))
    End Sub
End Class
