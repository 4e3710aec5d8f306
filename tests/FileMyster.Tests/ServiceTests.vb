Imports System.IO
Imports FileMysterConsole
Imports Microsoft.Win32
Imports Xunit

Public Class ServiceTests
    ''' <summary>
    ''' This is the stored date-time layout for the last and next sync fields.
    ''' </summary>
    Private Const Format As String = "dd/MM/yyyy HH:mm:ss"

    ' One run of the service over these settings folders, listed in confPaths.
    Private Sub RunService(ParamArray folders() As String)
        Dim settings = Registry.LocalMachine.CreateSubKey("SOFTWARE\filemyster")
        Dim confPaths = settings.GetValue("confPaths", "")
        settings.SetValue("confPaths", confPaths & String.Join("|", folders) & "|")
        Try
            Call New SyncService.FileMysterSrv().syncDueSlots()
        Finally
            settings.SetValue("confPaths", confPaths)
        End Try
    End Sub

    <Fact>
    Public Sub SyncsOnlyDueSlotsAndAdvancesTheirSchedule()
        Dim folder = Fixture.NewFolder()
        Dim due = Now.AddDays(-3).ToString(Format)
        ' Three cases: slot 1 runs daily at the due time and was due three days ago, slot 2 is not
        ' due for an hour, and slot 3 is Off even though its date has passed.
        Fixture.WriteSettings(folder, {New Fixture.Slot(folder & "/src", folder & "/dst", schedule:=due.Substring(11, 5) & ", Daily", nextSync:=due),
                                       New Fixture.Slot(folder & "/src", folder & "/later", schedule:="Every 5 Minutes", nextSync:=Now.AddHours(1).ToString(Format)),
                                       New Fixture.Slot(folder & "/src", folder & "/off", nextSync:=due)})
        RunService(folder)
        Assert.Equal("alpha", File.ReadAllText(folder & "/dst/a.txt"))
        Assert.False(Directory.Exists(folder & "/later"))
        Assert.False(Directory.Exists(folder & "/off"))
        ' The status flag must be back to "0" after the run.
        Assert.Equal("0", Registry.LocalMachine.OpenSubKey("SOFTWARE\filemyster").GetValue("status"))
        Assert.Contains("Files Synced", File.ReadAllText(folder & "/log.html"))
        Module1.path = folder
        Module1.readXmlFile()
        Assert.Equal(Today, Date.ParseExact(Module1.lastSyncArray(0), Format, Nothing).Date)
        ' The next run is tomorrow at the due time, not three days' worth of missed runs. If the
        ' due time was 14:05:09, next sync becomes tomorrow at 14:05:09.
        Assert.Equal(Today.AddDays(1).ToString("dd/MM/yyyy ") & due.Substring(11), Module1.nextSyncArray(0))
        ' A slot that did not run keeps "-" as its last sync, and the Off slot's next sync is left
        ' untouched.
        Assert.Equal("-", Module1.lastSyncArray(1))
        Assert.Equal(due, Module1.nextSyncArray(2))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub CorruptSettingsAndOtherDateFormatsDoNotStopTheRun()
        Dim other = Fixture.NewFolder()
        Dim corrupt = Fixture.NewFolder()
        Dim good = Fixture.NewFolder()
        Dim due = Now.AddDays(-3).ToString(Format)
        ' The first slot's next sync is in month-first order and cannot be read as dd/MM/yyyy.
        ' That slot must be skipped and its value kept, while the second slot in the same folder
        ' still runs.
        Fixture.WriteSettings(other, {New Fixture.Slot(other & "/src", other & "/odd", schedule:="08:30, Daily", nextSync:="12/31/2025 08:30:00"),
                                      New Fixture.Slot(other & "/src", other & "/dst", schedule:="Every 5 Minutes", nextSync:=due)})
        File.WriteAllText(corrupt & "/fmconfig.xml", "<FileMyster><src>")
        Fixture.WriteSettings(good, {New Fixture.Slot(good & "/src", good & "/dst", schedule:="Every 5 Minutes", nextSync:=due)})
        ' The corrupt folder sits between two good ones, so the asserts show that one bad file
        ' does not stop the remaining folders.
        RunService(other, corrupt, good)
        Assert.Equal("alpha", File.ReadAllText(other & "/dst/a.txt"))
        Assert.Equal("alpha", File.ReadAllText(good & "/dst/a.txt"))
        Assert.False(Directory.Exists(other & "/odd"))
        Assert.Equal("<FileMyster><src>", File.ReadAllText(corrupt & "/fmconfig.xml"))
        Module1.path = other
        Module1.readXmlFile()
        Assert.Equal("12/31/2025 08:30:00", Module1.nextSyncArray(0))
        For Each made In {other, corrupt, good}
            Directory.Delete(made, True)
        Next
    End Sub

    <Fact>
    Public Sub NextSyncFollowsEachFrequency()
        Dim service As New SyncService.FileMysterSrv()
        ' A fixed past time on day 31 covers the month-end case, where AddMonths clamps to the
        ' last day of the shorter month.
        Dim past As New Date(2026, 1, 31, 8, 30, 0)
        Dim daily = service.nextSync("08:30, Daily", past)
        Assert.True(daily > Now AndAlso daily <= Now.AddDays(1) AndAlso daily.TimeOfDay = past.TimeOfDay)
        Dim weekly = service.nextSync("08:30, Weekly", past)
        Assert.True(weekly > Now AndAlso weekly <= Now.AddDays(7) AndAlso weekly.DayOfWeek = past.DayOfWeek)
        Dim monthly = service.nextSync("08:30, Monthly", past)
        Assert.True(monthly > Now AndAlso monthly <= Now.AddMonths(1))
        ' A start far in the future is not yet due, so it comes back unchanged. Shifting back 100
        ' years must give exactly past.AddMonths(1).
        Assert.Equal(past.AddMonths(1), service.nextSync("08:30, Monthly", past.AddMonths(1).AddYears(100)).AddYears(-100))
        For Each unit In {"Minutes", "Hours", "Days"}
            Dim expected = If(unit = "Minutes", Now.AddMinutes(90), If(unit = "Hours", Now.AddHours(90), Now.AddDays(90)))
            ' Interval schedules count from now, not from the past date, and the 5-second window
            ' absorbs the time between the call and the assert.
            Assert.InRange(service.nextSync("Every 90 " & unit, past), expected.AddSeconds(-5), expected.AddSeconds(5))
        Next
    End Sub
End Class
