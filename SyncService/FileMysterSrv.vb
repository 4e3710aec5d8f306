Imports System.IO
Imports Microsoft.Win32

'The auto-sync service: on start and then every minute it syncs, for each settings folder in
'confPaths, the slots whose Next Sync time has come, through the console's Module1.
Public Class FileMysterSrv
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' The interval is in milliseconds, so 60000 fires Elapsed once a minute; with the default
    ''' AutoReset the timer keeps firing until OnStop.
    ''' </summary>
    Private WithEvents minuteTimer As New System.Timers.Timer(60000)

    Public Sub New()
        ServiceName = "FileMysterSrv"
    End Sub

    Shared Sub Main()
        Run(New FileMysterSrv)
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        minuteTimer.Start()
        ' The first pass is queued on the thread pool so OnStart returns without waiting for a
        ' sync; it can overlap a timer tick, which the SyncLock in syncDueSlots serializes.
        Threading.ThreadPool.QueueUserWorkItem(Sub() syncDueSlots())
    End Sub

    Protected Overrides Sub OnStop()
        minuteTimer.Stop()
    End Sub

    Private Sub minuteTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles minuteTimer.Elapsed
        syncDueSlots()
    End Sub

    Friend Sub syncDueSlots()
        ' Both the start pass and each Elapsed tick run on pool threads, and all of them share
        ' Module1's arrays, so only one pass may run at a time.
        SyncLock Me
            Dim settings As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\filemyster", True)
            For Each folder As String In settings.GetValue("confPaths").Split("|")
                If folder = "" OrElse Not File.Exists(folder & "\fmconfig.xml") Then Continue For
                ' Module1.path must be set before load, which fills the shared dateFormat,
                ' timeFormat, scheduleArray, nextSyncArray and lastSyncArray for this folder.
                Module1.path = folder
                Module1.load()
                Dim format As String = Module1.dateFormat & " " & Module1.timeFormat
                Dim due As New List(Of String)
                Dim nextTime As DateTime
                For i As Integer = 0 To nextSyncArray.Count - 1
                    ' Slots are numbered from 1. A Next Sync text that does not parse in the
                    ' folder's own date and time format is never due, and neither is an "Off"
                    ' slot.
                    If scheduleArray(i) <> "Off" AndAlso DateTime.TryParseExact(nextSyncArray(i), format, Nothing, Globalization.DateTimeStyles.None, nextTime) AndAlso nextTime <= Now Then due.Add(i + 1)
                Next
                If due.Count = 0 Then Continue For
                settings.SetValue("status", "1")
                ' For example, if slots 1 and 3 are due, sync receives "1,3".
                sync(String.Join(",", due))
                For Each slot As Integer In due
                    ' The next time is stepped from the stored due time, not from now, so Daily,
                    ' Weekly and Monthly slots keep their clock time.
                    nextSyncArray(slot - 1) = nextSync(scheduleArray(slot - 1), DateTime.ParseExact(nextSyncArray(slot - 1), format, Nothing)).ToString(format)
                Next
                Dim doc As New Xml.XmlDocument()
                doc.Load(folder & "\fmconfig.xml")
                ' Last-sync entries that hold "-" are written back as empty values.
                doc.SelectSingleNode("/FileMyster/lastsync").InnerText = field(lastSyncArray).Replace(">-|", ">|")
                doc.SelectSingleNode("/FileMyster/nextsync").InnerText = field(nextSyncArray)
                doc.Save(folder & "\fmconfig.xml")
            Next
            ' Status returns to "0" after every folder is done, including when nothing was due.
            settings.SetValue("status", "0")
        End SyncLock
    End Sub

    'the <n>value| text of a fmconfig.xml field
    Private Function field(ByVal values As ArrayList) As String
        Dim text As String = ""
        For i As Integer = 0 To values.Count - 1
            ' For example, {"a", "b"} becomes "<1>a|<2>b|".
            text &= "<" & (i + 1) & ">" & values(i) & "|"
        Next
        Return text
    End Function

    '"HH:mm, Daily|Weekly|Monthly" moves by a day, a week or a month until it is in the future;
    '"Every N Minutes|Hours|Days" is now plus N
    Friend Function nextSync(ByVal schedule As String, ByVal due As DateTime) As DateTime
        Dim parts() As String = schedule.Split(" ")
        If parts(0) = "Every" Then
            ' "Every 15 Minutes" splits into Every, 15 and Minutes, and "15" is converted
            ' implicitly to a number, giving now plus 15 minutes.
            If parts(2) = "Minutes" Then Return Now.AddMinutes(parts(1))
            If parts(2) = "Hours" Then Return Now.AddHours(parts(1))
            ' Any unit other than Minutes or Hours is counted as days.
            Return Now.AddDays(parts(1))
        End If
        ' For example, "08:00, Daily" was due yesterday at 08:00 and it is now 10:00. Today at
        ' 08:00 is still past, so the loop ends at tomorrow 08:00. If the due time is already in
        ' the future, the loop does not run and the time is returned unchanged.
        While due <= Now
            If parts(1) = "Daily" Then
                due = due.AddDays(1)
            ElseIf parts(1) = "Weekly" Then
                due = due.AddDays(7)
            Else
                ' Any word other than Daily or Weekly steps by a month.
                due = due.AddMonths(1)
            End If
        End While
        Return due
    End Function
End Class
