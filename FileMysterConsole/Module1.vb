' Runs an interactive console that reads folder-pair slots from fmconfig.xml in the shared data
' folder and lets the user view them, sync them, or view and clear log.html. Main reloads the
' configuration through load and readXmlFile before every command, which fills parallel ArrayLists
' indexed by slot, and then dispatches to view, viewall, sync, syncall, logCommand or help. A sync
' runs syncSub once from source to destination. For Two Way and Full Mirror slots whose
' destination exists, it runs syncSub again in reverse over a listing of the destination taken
' beforehand; Half Mirror slots get deleteMirror instead. The passes share module fields: dir1 and
' dir2, the log string, syncCount, deletedCount, the backup folder names, and the lists of deleted
' and overwritten files, which sync and syncall drain into the log after each pass.
Imports System
Imports System.IO
Imports System.Xml
Module Module1
    ''' <summary>
    ''' Starts as any value other than "exit" so the loop in Main runs at least once; without
    ''' arguments the first prompt replaces it.
    ''' </summary>
    Dim command As String = "test"
    ''' <summary>
    ''' Parallel lists filled by readXmlFile with one element per slot, so index i of every list
    ''' describes slot i + 1. All nine are cleared and rebuilt together, and code that indexes one
    ''' list uses the same index on the others.
    ''' </summary>
    Friend srcArray, dstArray, lastSyncArray, nextSyncArray, scheduleArray, typeArray, directionArray, backupDelArray, backupOverArray As New ArrayList
    ''' <summary>
    ''' Number of slots, parsed from the count element. readXmlFile reads this many entries from
    ''' each field, and viewall and syncall loop up to it.
    ''' </summary>
    Friend count As Integer
    ''' <summary>
    ''' Row number for the next synced file in the current pass, so it is one more than the rows
    ''' logged. syncSub resets it to 1 on every exit path, and a value still at 1 after a pass means
    ''' nothing was copied.
    ''' </summary>
    Dim syncCount As Integer = 1
    ''' <summary>
    ''' dir1 is the tree being scanned and dir2 the tree receiving copies in the current pass, both
    ''' ending in a backslash; syncSub swaps them for the reverse pass. log holds the whole log.html
    ''' text while it is being extended and rewritten.
    ''' </summary>
    Dim dir1, dir2, log As String
    ''' <summary>
    ''' Win32 file copy that calls a progress routine while it runs; Auto marshals the paths as
    ''' Unicode on Windows NT systems. A nonzero return means the copy succeeded, which
    ''' copyDirectory and copyIntialDstFiles test before logging a row.
    ''' </summary>
    Private Declare Auto Function CopyFileEx Lib "kernel32.dll" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal lpProgressRoutine As CopyProgressRoutine, ByVal lpData As Integer, ByRef pbCancel As Long, ByVal dwCopyFlags As Integer) As Integer
    ''' <summary>
    ''' Shared data folder of the FileMyster window, holding log.html and fmconfig.xml.
    ''' </summary>
    Friend path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\FileMyster"
    ''' <summary>
    ''' Paths gathered during a pass: removed entries for the deleted-files table, and overwritten
    ''' files, of which only the count decides whether the backup note is logged. sync and syncall
    ''' empty both lists after each pass.
    ''' </summary>
    Dim backUpDeletedFiles, backUpOverwrittenFiles As New ArrayList
    ''' <summary>
    ''' accessDenied collects unreadable folders as a comma-terminated list for the log. dateFormat
    ''' and timeFormat come from the configuration and are joined with a space into one DateTime
    ''' format string. The two ParentDir fields name the per-pass backup folders built by
    ''' copyDirectory, copyIntialDstFiles and deleteMirror.
    ''' </summary>
    Friend accessDenied, dateFormat, timeFormat, backDelParentDir, backOverParentDir As String
    ''' <summary>
    ''' Row number for the next entry in a deleted-files table; callers set it to 1 before filling a
    ''' table, so the number of rows is deletedCount - 1.
    ''' </summary>
    Dim deletedCount As Integer

    ''' <summary>
    ''' Shape of the progress callback that CopyFileEx accepts, with the arguments in the order the
    ''' native call passes them.
    ''' </summary>
    Friend Delegate Function CopyProgressRoutine(ByVal totalFileSize As Long, ByVal totalBytesTransferred As Long, ByVal streamSize As Long, ByVal streamBytesTransferred As Long, ByVal dwStreamNumber As Integer, ByVal dwCallbackReason As Integer, ByVal hSourceFile As Integer, ByVal hDestinationFile As Integer, ByVal lpData As Integer) As Integer

    ''' <summary>
    ''' The body is empty, so every call returns 0, which CopyFileEx reads as a request to continue
    ''' copying.
    ''' </summary>
    Friend Function CopyProgress(ByVal totalFileSize As Long, ByVal totalBytesTransferred As Long, ByVal streamSize As Long, ByVal streamBytesTransferred As Long, ByVal dwStreamNumber As Integer, ByVal dwCallbackReason As Integer, ByVal hSourceFile As Integer, ByVal hDestinationFile As Integer, ByVal lpData As Integer) As Integer

    End Function


    ''' <summary>
    ''' Reads one command per loop pass until "exit" and dispatches on the lowered text. A first
    ''' command-line argument runs as the first command before any prompt; further arguments are
    ''' ignored.
    ''' </summary>
    Sub Main(ByVal args As String())
        Dim i As Integer = 1
        ' i = 0 marks that command already holds the argument, so the first pass skips ReadLine; i
        ' is then set to 1 and every later pass reads from the console. Starting with "sync -a",
        ' for example, syncs every slot and then prompts.
        If args.Length > 0 Then
            i = 0
            Console.WriteLine(args(0).ToLower)
            command = args(0).ToLower
        End If


        While command.ToLower <> "exit"
            ' Reloads fmconfig.xml before every command, so changes made to the file elsewhere
            ' show up without a restart. Values changed only in memory, such as lastSyncArray
            ' after a sync, are replaced by what the file holds.
            load()
            Console.Write("FileMyster Console>")
            If i = 1 Then
                ' ReadLine returns Nothing at end of input, such as with a closed or redirected
                ' stdin; that is taken as "exit" so the loop ends rather than calling ToLower on
                ' Nothing.
                command = If(Console.ReadLine(), "exit")
            Else
                i = 1
            End If

            Console.WriteLine()

            ' The option text is what remains after removing "view -": "view -1,3" passes "1,3" to
            ' view, and a view command containing "-a" goes to viewall with "a". A plain "view"
            ' passes "view" itself, which view answers with its usage text.
            If command.ToLower.Contains("view ") = True Or command.ToLower = "view" Then
                If command.ToLower.Contains("-a") Then
                    viewall(command.ToLower.Replace("view -", ""))
                Else : view(command.ToLower.Replace("view -", ""))
                End If

            ElseIf command.ToLower.Contains("sync ") = True Or command.ToLower = "sync" Then
                ' Same scheme as view: "sync -2" passes "2" to sync, and "sync -a" passes "a" to
                ' syncall.
                If command.ToLower.Contains("-a") Then
                    syncall(command.ToLower.Replace("sync -", ""))
                Else : sync(command.ToLower.Replace("sync -", ""))
                End If

            ElseIf command.ToLower.Replace(" ", "") = "help" Then
                help()
            ElseIf command.ToLower.Contains("log ") = True Or command.ToLower = "log" Then
                ' "log -v" and "log -c" reach logCommand as "v" and "c"; any other option prints
                ' its usage text.
                logCommand(command.ToLower.Replace("log -", ""))
            ElseIf command.ToLower = "exit" Then
            Else
                Console.WriteLine("command doesn't exist")
            End If
            Console.WriteLine()
        End While

    End Sub

    ''' <summary>
    ''' Any exception while reading the configuration, such as a missing file or a non-numeric
    ''' count, is reported and swallowed. The console keeps running with whatever the lists hold
    ''' after the failure.
    ''' </summary>
    Public Sub load()
        Try
            readXmlFile()
        Catch ex As Exception
            Console.WriteLine("Configuration file corrupt or missing" & vbCrLf & "Error: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Fills the slot lists from fmconfig.xml. Each field element holds all slots in one text
    ''' value, read as "&lt;n&gt;value" pieces each ended by "|", as in
    ''' "&lt;1&gt;C:\a|&lt;2&gt;D:\b|"; the loop peels off one slot per field on each pass.
    ''' </summary>
    Public Sub readXmlFile()
        Dim src, dst, lastsync, nextsync, type, schedule, direction, backupDEL, backupOVER As String
        src = ""
        dst = ""
        lastsync = ""
        nextsync = ""
        schedule = ""
        type = ""
        direction = ""
        backupDEL = ""
        backupOVER = ""

        ' Cleared first so that a reload never appends to the previous command's slots.
        srcArray.Clear()
        dstArray.Clear()
        lastSyncArray.Clear()
        nextSyncArray.Clear()
        scheduleArray.Clear()
        typeArray.Clear()
        directionArray.Clear()
        backupDelArray.Clear()
        backupOverArray.Clear()

        Dim xmlReader1 As XmlTextReader = New XmlTextReader(path & "\fmconfig.xml")
        Try
            ' Turns off resolution of external resources, such as DTDs referenced by the file.
            xmlReader1.XmlResolver = Nothing
            ' ReadToFollowing only moves forward, so the elements must appear in the file in this
            ' order; an element placed before the one read ahead of it is not found.
            xmlReader1.ReadToFollowing("src")
            src = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("dst")
            dst = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("lastsync")
            lastsync = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("nextsync")
            nextsync = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("count")
            ' Integer.Parse throws on empty or non-numeric text; load catches the exception and
            ' reports the file as corrupt.
            count = Integer.Parse(xmlReader1.ReadString)
            xmlReader1.ReadToFollowing("schedule")
            schedule = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("type")
            type = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("direction")
            direction = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("backupdel")
            backupDEL = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("backupover")
            backupOVER = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("dateformat")
            dateFormat = xmlReader1.ReadString
            xmlReader1.ReadToFollowing("timeformat")
            timeFormat = xmlReader1.ReadString
        Finally
            ' Closed in Finally so that a read error does not leave fmconfig.xml open while load
            ' reports it.
            xmlReader1.Close()
        End Try
        xmlReader1 = Nothing

        ' With count 0, no slots are parsed and every list stays empty.
        If count > 0 Then
            Dim i As Integer
            For i = 0 To count - 1
                Dim parsedSRC, parsedDST, parsedLastSync, parsedNextSync As String
                Dim parsedType, parsedSchedule, parsedDirection, parsedBackupDel, parsedBackupOver As String
                ' Each field string is trimmed to its next slot after every pass, so "<i+1" sits
                ' at index 0, and taking the length up to the first "|" selects exactly that slot.
                ' Trace for src = "<1>C:\a|<2>D:\b|" and i = 0: Substring(0, 7) gives "<1>C:\a",
                ' and removing through ">" gives "C:\a".
                parsedSRC = src.Substring(src.IndexOf("<" & (i + 1).ToString), src.IndexOf("|"))
                srcArray.Add(parsedSRC.Remove(0, parsedSRC.IndexOf(">") + 1))
                ' Drops the consumed slot and its "|", leaving "<2>D:\b|" for i = 1 in the example
                ' above.
                src = src.Remove(0, src.IndexOf("|") + 1)
                parsedDST = dst.Substring(dst.IndexOf("<" & (i + 1).ToString), dst.IndexOf("|"))
                dstArray.Add(parsedDST.Remove(0, parsedDST.IndexOf(">") + 1))
                dst = dst.Remove(0, dst.IndexOf("|") + 1)
                parsedType = type.Substring(type.IndexOf("<" & (i + 1).ToString), type.IndexOf("|"))
                typeArray.Add(parsedType.Remove(0, parsedType.IndexOf(">") + 1))
                type = type.Remove(0, type.IndexOf("|") + 1)
                parsedDirection = direction.Substring(direction.IndexOf("<" & (i + 1).ToString), direction.IndexOf("|"))
                directionArray.Add(parsedDirection.Remove(0, parsedDirection.IndexOf(">") + 1))
                direction = direction.Remove(0, direction.IndexOf("|") + 1)
                parsedLastSync = lastsync.Substring(lastsync.IndexOf("<" & (i + 1).ToString), lastsync.IndexOf("|"))
                ' Empty last-sync and schedule values become "-" so the view output shows a
                ' placeholder. The backup and next-sync fields below keep "" instead, and the sync
                ' code tests the backup entries against String.Empty.
                If parsedLastSync.Remove(0, parsedLastSync.IndexOf(">") + 1) <> "" Then
                    lastSyncArray.Add(parsedLastSync.Remove(0, parsedLastSync.IndexOf(">") + 1))
                Else
                    lastSyncArray.Add("-")
                End If

                lastsync = lastsync.Remove(0, lastsync.IndexOf("|") + 1)
                parsedSchedule = schedule.Substring(schedule.IndexOf("<" & (i + 1).ToString), schedule.IndexOf("|"))
                If parsedSchedule.Remove(0, parsedSchedule.IndexOf(">") + 1) <> "" Then
                    scheduleArray.Add(parsedSchedule.Remove(0, parsedSchedule.IndexOf(">") + 1))
                Else
                    scheduleArray.Add("-")
                End If
                schedule = schedule.Remove(0, schedule.IndexOf("|") + 1)

                parsedBackupDel = backupDEL.Substring(backupDEL.IndexOf("<" & (i + 1).ToString), backupDEL.IndexOf("|"))
                If parsedBackupDel.Remove(0, parsedBackupDel.IndexOf(">") + 1) <> "" Then
                    backupDelArray.Add(parsedBackupDel.Remove(0, parsedBackupDel.IndexOf(">") + 1))
                Else
                    backupDelArray.Add("")
                End If

                backupDEL = backupDEL.Remove(0, backupDEL.IndexOf("|") + 1)

                parsedBackupOver = backupOVER.Substring(backupOVER.IndexOf("<" & (i + 1).ToString), backupOVER.IndexOf("|"))
                If parsedBackupOver.Remove(0, parsedBackupOver.IndexOf(">") + 1) <> "" Then
                    backupOverArray.Add(parsedBackupOver.Remove(0, parsedBackupOver.IndexOf(">") + 1))
                Else
                    backupOverArray.Add("")
                End If
                backupOVER = backupOVER.Remove(0, backupOVER.IndexOf("|") + 1)

                parsedNextSync = nextsync.Substring(nextsync.IndexOf("<" & (i + 1).ToString), nextsync.IndexOf("|"))
                If parsedNextSync.Remove(0, parsedNextSync.IndexOf(">") + 1) <> "" Then
                    nextSyncArray.Add(parsedNextSync.Remove(0, parsedNextSync.IndexOf(">") + 1))
                Else
                    nextSyncArray.Add("")
                End If
                nextsync = nextsync.Remove(0, nextsync.IndexOf("|") + 1)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles "v" (open the log) and "c" (clear the log) after spaces are removed. The empty-log
    ''' test and the clear both use the same fixed HTML head, so the two strings must stay identical
    ''' for "Log is empty" to be detected.
    ''' </summary>
    Public Sub logCommand(ByVal selectedOption As String)
        selectedOption = selectedOption.Replace(" ", "")
        If selectedOption = "v" Then
            If File.Exists(path & "\log.html") Then
                Dim logText As String = ""
                ' Windows accepts the forward slash here, so this opens the same file that
                ' File.Exists checked.
                Dim sr As New StreamReader(path & "/log.html")
                logText = sr.ReadToEnd
                sr.Close()

                If logText = " <!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd""><html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>FileMyster Log</title><style type=""text/css""> p{font-size: 8pt} table{ font-size:8pt; border-spacing: 1px; border: 1px solid black;}td{ padding:5px; border:1px solid black;}</style></head>" Then
                    Console.WriteLine("Log is empty")
                Else
                    ' Process.Start with a file path opens the file in the program the system
                    ' associates with .html files.
                    Process.Start(path & "\log.html")
                    Console.WriteLine("Opening Log")
                End If
            Else
                Console.WriteLine("Log File Doesn't Exist")
            End If
        ElseIf selectedOption = "c" Then
            Console.Write("Are you sure you want to clear the log(Yes,No)? ")
            ' Nothing from ReadLine becomes "" and falls to the unrecognised-answer branch. Only
            ' "yes" and "no", in any case and with spaces removed, are accepted.
            Dim clearLog As String = If(Console.ReadLine, "").Replace(" ", "")
            Console.WriteLine()
            If clearLog.ToLower = "yes" Then
                If File.Exists(path & "\log.html") Then
                    log = ""
                    ' Overwrites the file with only the HTML head, which is the text the "v"
                    ' option treats as empty; syncSub later appends body sections after it.
                    Dim sw As New StreamWriter(path & "/log.html")
                    log = " <!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd""><html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>FileMyster Log</title><style type=""text/css""> p{font-size: 8pt} table{ font-size:8pt; border-spacing: 1px; border: 1px solid black;}td{ padding:5px; border:1px solid black;}</style></head>"
                    sw.Write(log)
                    sw.Close()
                Else
                    Console.WriteLine("Log File Doesn't Exist")
                End If
                Console.WriteLine("Log cleared")
            ElseIf clearLog.ToLower = "no" Then
                Console.WriteLine("Log clear cancelled")
            Else
                Console.WriteLine("wrong answer buddy!!!")
                Console.WriteLine("blowing up in...3...2...1...booowkhhhhhhhhhhhhhhhh")
                Console.WriteLine("be careful next time! use yes or no only!")

            End If
        Else : Console.WriteLine("Usage: log -[v][c]" & vbCrLf & "Options:" & vbCrLf & _
            vbTab & " v = view log, c= clear log")
        End If

    End Sub

    ''' <summary>
    ''' Prints the slots named in a comma-separated string such as "1,3". The first loop only
    ''' validates: each piece is joined to its neighbour and passed to CInt, so a non-numeric piece
    ''' throws and the catch prints the usage text before anything is shown.
    ''' </summary>
    Public Sub view(ByVal selectedSlots As String)
        Dim parsedSlot As String = ""
        selectedSlots = selectedSlots.Replace(" ", "")
        Try
            Dim leftOver As String = ""
            Dim selectedSlot As String = selectedSlots
            ' Ends when the remainder equals the piece just taken, which happens once no comma is
            ' left. For "1,3", the first pass takes "1", leaves "3" and checks CInt("31"); the
            ' second pass sets leftOver to "3", checks CInt("33"), and the loop stops.
            While selectedSlot <> leftOver
                If selectedSlot.Contains(",") Then
                    leftOver = selectedSlot.Substring(0, selectedSlot.IndexOf(","))
                    selectedSlot = selectedSlot.Remove(0, selectedSlot.IndexOf(",") + 1)
                    Dim checkNUM As Integer = CInt(selectedSlot + leftOver)
                Else
                    leftOver = selectedSlot
                    Dim checkNUM As Integer = CInt(selectedSlot + leftOver)
                End If
            End While
            If count > 0 Then
                If selectedSlot <> "view" Then
                    Console.WriteLine("The slots are displayed in this format:" & vbCrLf & "(Source, Destination, File Types, Direction, Last Sync, Schedule, Next Sync, Backkup Delete Folder, Backup Overwritten Folder)" & vbCrLf)
                End If
                ' Same splitting as the check above, but this time it consumes selectedSlots
                ' itself and prints each slot; the loop stops after the last piece, once it equals
                ' the remainder.
                While selectedSlots <> parsedSlot


                    If selectedSlots.Contains(",") Then
                        parsedSlot = selectedSlots.Substring(0, selectedSlots.IndexOf(","))
                        selectedSlots = selectedSlots.Remove(0, selectedSlots.IndexOf(",") + 1)
                    Else : parsedSlot = selectedSlots
                    End If

                    ' parsedSlot is a string; Visual Basic converts it to a number for the
                    ' comparison and for the subtraction, so slot "3" reads index 2. A number
                    ' above the slot count prints "doesn't exist", and the loop moves on.
                    If (parsedSlot <= srcArray.Count) Then
                        Console.Write("Slot " & parsedSlot.ToString & ": ")
                        Console.Write(srcArray(parsedSlot - 1) + ", " + dstArray(parsedSlot - 1) + ", " + typeArray(parsedSlot - 1) + ", ")
                        Console.Write(directionArray(parsedSlot - 1) + ", " + lastSyncArray(parsedSlot - 1) + ", " + scheduleArray(parsedSlot - 1) + ", " + nextSyncArray(parsedSlot - 1) + ", " + backupDelArray(parsedSlot - 1) + ", " + backupOverArray(parsedSlot - 1) & vbCrLf)
                    Else : Console.Write("Slot " & parsedSlot.ToString & " doesn't exist" & vbCrLf)
                    End If

                End While
            Else : Console.WriteLine("All slots are empty")
            End If


        Catch ex As Exception
            Console.WriteLine("Usage: view -s" & vbCrLf & _
                                                        "Options:" & vbCrLf & _
                                                        vbTab & " s = slots (ex:1,2,3), a= All slots")
        End Try
    End Sub

    ''' <summary>
    ''' Lists every slot when the option is exactly "a" after spaces are removed; anything else
    ''' prints the usage text.
    ''' </summary>
    Public Sub viewall(ByVal allCheck As String)
        Try
            allCheck = allCheck.Replace(" ", "")
            If allCheck = "a" Then
                If count > 0 Then
                    Console.WriteLine("The slots are displayed in this format:" & vbCrLf & "(Source, Destination, File Types, Direction, Last Sync, Schedule, Next Sync)" & vbCrLf)
                    For i As Integer = 0 To count - 1
                        Console.Write("Slot " & (i + 1).ToString & ": ")
                        Console.Write(srcArray(i) + ", " + dstArray(i) + ", " + typeArray(i) + ", ")
                        Console.Write(directionArray(i) + ", " + lastSyncArray(i) + ", " + scheduleArray(i) + ", " + nextSyncArray(i) + ", " + backupDelArray(i) + ", " + backupOverArray(i) & vbCrLf)
                    Next
                Else : Console.WriteLine("All slots are empty")
                End If

            Else
                Console.WriteLine("Usage: view -s" & vbCrLf & _
                                                        "Options:" & vbCrLf & _
                                                        vbTab & " s = slots (ex:1,2,3), a= All slots (ex:1,2,3)")
            End If
        Catch ex As Exception
            Console.WriteLine("Usage: view -s" & vbCrLf & _
                                                    "Options:" & vbCrLf & _
                                                    vbTab & " s = slots (ex:1,2,3), a= All slots (ex:1,2,3)")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the four commands Main accepts besides help itself.
    ''' </summary>
    Public Sub help()
        Console.WriteLine("EXIT" + vbTab + vbTab + "Quit FileMyster console")
        Console.WriteLine("LOG" + vbTab + vbTab + "View or clear synchronization log")
        Console.WriteLine("SYNC" + vbTab + vbTab + "Synchronize selected slots currently in FileMyster")
        Console.WriteLine("VIEW" + vbTab + vbTab + "View selected slots currently in FileMyster")
    End Sub

    ''' <summary>
    ''' Syncs each slot in a comma-separated list such as "1,3". The whole list is validated first,
    ''' the same way view does it, so a bad piece prints the usage text before any slot is touched.
    ''' </summary>
    Public Sub sync(ByVal selectedSlots As String)

        Try
            Dim parsedSlot As String = ""
            Dim leftOver As String = ""
            Dim selectedSlot As String = selectedSlots
            While selectedSlot <> leftOver
                If selectedSlot.Contains(",") Then
                    leftOver = selectedSlot.Substring(0, selectedSlot.IndexOf(","))
                    selectedSlot = selectedSlot.Remove(0, selectedSlot.IndexOf(",") + 1)
                    Dim checkNUM As Integer = CInt(selectedSlot + leftOver)
                Else
                    leftOver = selectedSlot
                    Dim checkNUM As Integer = CInt(selectedSlot + leftOver)
                End If
            End While

            parsedSlot = ""
            Dim result, completedFlag As Integer
            Dim dirFiles() As String = Nothing
            If count > 0 Then
                Console.WriteLine("Sync Started" & vbCrLf)
                completedFlag = 0
                ' Takes slots off the front of selectedSlots one at a time. For each slot it runs
                ' the passes, drains the deletion and overwrite lists into the log, and then
                ' prints the outcome.
                While selectedSlots <> parsedSlot

                    If selectedSlots.Contains(",") Then
                        parsedSlot = selectedSlots.Substring(0, selectedSlots.IndexOf(","))
                        selectedSlots = selectedSlots.Remove(0, selectedSlots.IndexOf(",") + 1)
                    Else : parsedSlot = selectedSlots
                    End If

                    If (parsedSlot <= srcArray.Count) Then

                        ' Lists the destination before the forward pass copies anything into it,
                        ' so the reverse pass copies back only what the destination already held.
                        ' The reverse pass below runs under the same test, so it receives the list
                        ' taken here for this slot.
                        If (directionArray(parsedSlot - 1) = "Two Way" Or directionArray(parsedSlot - 1) = "Full Mirror") And Directory.Exists(dstArray(parsedSlot - 1)) Then
                            dirFiles = Directory.GetFileSystemEntries(dstArray(parsedSlot - 1) & "\")
                        End If

                        Console.Write("Syncing Slot " & parsedSlot.ToString & "... ")
                        ' Forward pass, source to destination. Its result decides the line printed
                        ' for the slot unless it is 0.
                        result = syncSub(CInt(parsedSlot - 1), 0, dirFiles)

                        ' In a Full Mirror forward pass, copyDirectory and delEmpty record removed
                        ' entries; this block appends them to log.html as a numbered table.
                        If directionArray(parsedSlot - 1) = "Full Mirror" Then
                            If backUpDeletedFiles.Count > 0 Then
                                ' log ends with the 24-character footer "<hr><br> </body> </html>"
                                ' that syncSub writes, so removing 24 characters reopens the body,
                                ' and the footer is appended again at the end.
                                log = log.Remove(log.Length - 24, 24)
                                log = log & "<br>" + "<h4 style= ""text-align:center"">Deleted Files From Destination</h4>" + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                                deletedCount = 1
                                While backUpDeletedFiles.Count > 0
                                    ' Drains the list from the front, so each path gets one row
                                    ' and the list is empty when the loop ends; deletedCount - 1
                                    ' is then the number of rows.
                                    log = log + "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + backUpDeletedFiles.Item(0)
                                    deletedCount += 1
                                    backUpDeletedFiles.RemoveAt(0)
                                End While

                                log = log & "</table><p>" & (deletedCount - 1).ToString + " Files/Folders Deleted" + "<br>"
                                ' The backup note is added only when this slot has a delete-backup
                                ' folder; without one, the entries were deleted outright.
                                If backupDelArray(parsedSlot - 1) <> String.Empty Then
                                    log = log & "<br>" & "Deleted Files From Destination (Backed up to " + backDelParentDir + ")" & "</p>"
                                End If
                                log = log & "<hr><br> </body> </html>"

                                ' log.html is rewritten whole from log, so log must hold the
                                ' complete file text at this point.
                                Dim sw As New StreamWriter(path & "/log.html")
                                sw.Write(log)
                                sw.Close()
                            End If
                            backUpDeletedFiles.Clear()
                        End If

                        ' Overwritten files are not listed by name. Only a note naming the backup
                        ' folder is appended, and entries exist only when a backup was made.
                        If backUpOverwrittenFiles.Count > 0 Then
                            log = log.Remove(log.Length - 24, 24)
                            log = log & "<p>" + "Overwritten Files were backed up to " _
                            & backOverParentDir + "</p>" & "<hr><br> </body> </html>"

                            Dim sw As New StreamWriter(path & "/log.html")
                            sw.Write(log)
                            sw.Close()
                        End If
                        ' Cleared even when empty so that the reverse pass starts with a fresh
                        ' list.
                        backUpOverwrittenFiles.Clear()
                        ' Half Mirror has no reverse pass. Instead, deleteMirror removes from the
                        ' destination whatever the source lacks and adds a row per removal after
                        ' this heading, relying on dir1 and dir2 still holding source and
                        ' destination from the forward pass.
                        If (directionArray(parsedSlot - 1) = "Half Mirror") And Directory.Exists(dstArray(parsedSlot - 1)) Then

                            log = log.Remove(log.Length - 24, 24)
                            log = log & "<br>" + "<h4 style= ""text-align:center"">Deleted Files From Destination</h4>" + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                            deletedCount = 1
                            deleteMirror(dstArray(parsedSlot - 1) & "\", CInt(parsedSlot - 1))
                            ' A deletedCount above 1 means at least one row was added. When
                            ' nothing was removed, the heading stays only in memory; the next
                            ' syncSub reloads log from log.html, so the heading never reaches the
                            ' file.
                            If deletedCount > 1 Then
                                log = log & "</table><p>" & (deletedCount - 1).ToString + " Files/Folders Deleted</p>" & "<hr><br> </body> </html>"

                                Dim sw As New StreamWriter(path & "/log.html")
                                sw.Write(log)
                                sw.Close()
                            End If

                        ElseIf (directionArray(parsedSlot - 1) = "Two Way" Or directionArray(parsedSlot - 1) = "Full Mirror") And Directory.Exists(dstArray(parsedSlot - 1)) Then
                            ' Reverse pass from destination to source over the snapshot taken
                            ' before the forward pass. A failed forward pass keeps its result;
                            ' otherwise this pass's result is printed below.
                            Dim reverseResult As Integer = syncSub(CInt(parsedSlot - 1), 1, dirFiles)
                            If result = 0 Then result = reverseResult
                        End If

                        If directionArray(parsedSlot - 1) = "Full Mirror" Then
                            If backUpDeletedFiles.Count > 0 Then
                                log = log.Remove(log.Length - 24, 24)
                                log = log & "<br>" + "<h4 style= ""text-align:center"">Deleted Files From Destination</h4>" + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                                deletedCount = 1
                                While backUpDeletedFiles.Count > 0
                                    log = log + "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + backUpDeletedFiles.Item(0)
                                    deletedCount += 1
                                    backUpDeletedFiles.RemoveAt(0)
                                End While
                                log = log & "</table><p>" & (deletedCount - 1).ToString + " Files/Folders Deleted" + "<br>"
                                If backupDelArray(parsedSlot - 1) <> String.Empty Then
                                    log = log & "<br>" & "Deleted Files From Destination (Backed up to " + backDelParentDir + ")" & "</p>"
                                End If
                                log = log & "<hr><br> </body> </html>"

                                Dim sw As New StreamWriter(path & "/log.html")
                                sw.Write(log)
                                sw.Close()
                            End If
                            backUpDeletedFiles.Clear()
                        End If

                        If backUpOverwrittenFiles.Count > 0 Then
                            log = log.Remove(log.Length - 24, 24)
                            log = log & "<p>" + "Overwritten Files were backed up to " + backOverParentDir + "</p>" & "<hr><br> </body> </html>"


                            Dim sw As New StreamWriter(path & "/log.html")
                            sw.Write(log)
                            sw.Close()
                        End If
                        backUpOverwrittenFiles.Clear()


                        ' Codes 1, 3 and 4 come from the catch blocks of syncSub; 0 and 2 both
                        ' print Completed.
                        If result = 1 Then
                            Console.WriteLine(" Failed to Sync (Remote Host Unreachable)")
                            completedFlag -= 1
                        ElseIf result = 3 Then
                            Console.WriteLine(" Failed to Sync (Invalid Src/Dst Folders)")
                            completedFlag -= 1
                        ElseIf result = 4 Then
                            Console.WriteLine(" Failed to Sync (Check Log For Error)")
                            completedFlag -= 1
                        Else : Console.WriteLine("Completed")
                        End If

                    Else : Console.Write("Slot " & parsedSlot.ToString & " doesn't exist" & vbCrLf)
                    End If
                End While
            Else
                Console.WriteLine("All slots are empty")
            End If
            ' Printed after every run that passes validation, including runs where every slot was
            ' missing or failed.
            Console.WriteLine(vbCrLf & "Sync completed")



        Catch ex As Exception
            Console.WriteLine("Usage: sync -s" & vbCrLf & _
                                                        "Options:" & vbCrLf & _
                                                        vbTab & " s =slots, ex:1,2,3 (a for all)")
        End Try


    End Sub

    ''' <summary>
    ''' Runs the same per-slot sequence as sync for every slot from 1 to count, but only when the
    ''' option is "a".
    ''' </summary>
    Public Sub syncall(ByVal allCheck As String)
        Try
            allCheck = allCheck.Replace(" ", "")
            Dim result As Integer
            Dim dirFiles() As String = Nothing
            If allCheck = "a" Then

                If count > 0 Then
                    Console.WriteLine("Sync Started" & vbCrLf)
                    Dim completedFlag As Integer = 0
                    For i As Integer = 0 To count - 1

                        ' Snapshot of the destination for the reverse pass, taken before the
                        ' forward pass writes into it.
                        If (directionArray(i) = "Two Way" Or directionArray(i) = "Full Mirror") And Directory.Exists(dstArray(i)) Then
                            dirFiles = Directory.GetFileSystemEntries(dstArray(i) & "\")
                        End If

                        Console.Write("Syncing Slot " & (i + 1).ToString & "... ")

                        result = syncSub(i, 0, dirFiles)

                        If directionArray(i) = "Full Mirror" Then
                            If backUpDeletedFiles.Count > 0 Then
                                log = log.Remove(log.Length - 24, 24)
                                log = log & "<br>" + "<h4 style= ""text-align:center"">Deleted Files From Destination</h4>" + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                                deletedCount = 1
                                While backUpDeletedFiles.Count > 0
                                    log = log + "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + backUpDeletedFiles.Item(0)
                                    deletedCount += 1
                                    backUpDeletedFiles.RemoveAt(0)
                                End While
                                log = log & "</table><p>" & (deletedCount - 1).ToString + " Files/Folders Deleted" + "<br>"
                                If backupDelArray(i) <> String.Empty Then
                                    log = log & "<br>" & "Deleted Files From Destination (Backed up to " + backDelParentDir + ")" & "</p>"
                                End If

                                log = log & "<hr><br> </body> </html>"

                                Dim sw As New StreamWriter(path & "/log.html")
                                sw.Write(log)
                                sw.Close()
                            End If
                            backUpDeletedFiles.Clear()
                        End If

                        If backUpOverwrittenFiles.Count > 0 Then
                            log = log.Remove(log.Length - 24, 24)
                            log = log & "<p>" + "Overwritten Files were backed up to " _
                            + backOverParentDir + "</p>" & "<hr><br> </body> </html>"

                            Dim sw As New StreamWriter(path & "/log.html")
                            sw.Write(log)
                            sw.Close()
                        End If
                        backUpOverwrittenFiles.Clear()

                        If (directionArray(i) = "Half Mirror") And Directory.Exists(dstArray(i)) Then

                            log = log.Remove(log.Length - 24, 24)
                            log = log & "<br>" + "<h4 style= ""text-align:center"">Deleted Files From Destination"
                            ' Here the backup note goes into the heading itself, and only for
                            ' slots that have a delete-backup folder.
                            If backupDelArray(i) <> String.Empty Then
                                log = log & " (backed up to " + backDelParentDir + ")"
                            End If
                            log = log & "</h4>" + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                            deletedCount = 1
                            ' deleteMirror appends the rows to log and counts them in
                            ' deletedCount.
                            deleteMirror(dstArray(i) & "\", i)
                            If deletedCount > 1 Then
                                log = log & "</table><p>" & (deletedCount - 1).ToString + " Files/Folders Deleted</p>" & "<hr><br> </body> </html>"

                                Dim sw As New StreamWriter(path & "/log.html")
                                sw.Write(log)
                                sw.Close()
                            End If


                        ElseIf (directionArray(i) = "Two Way" Or directionArray(i) = "Full Mirror") And Directory.Exists(dstArray(i)) Then
                            Dim reverseResult As Integer = syncSub(i, 1, dirFiles)
                            If result = 0 Then result = reverseResult
                        End If

                        If directionArray(i) = "Full Mirror" Then
                            If backUpDeletedFiles.Count > 0 Then
                                log = log.Remove(log.Length - 24, 24)
                                log = log & "<br>" + "<h4 style= ""text-align:center"">Deleted Files From Destination</h4>" + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                                deletedCount = 1
                                While backUpDeletedFiles.Count > 0
                                    log = log + "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + backUpDeletedFiles.Item(0)
                                    deletedCount += 1
                                    backUpDeletedFiles.RemoveAt(0)
                                End While
                                log = log & "</table><p>" & (deletedCount - 1).ToString + " Files/Folders Deleted" & "<br>"
                                If backupDelArray(i) <> String.Empty Then
                                    log = log & "<br>" & "Deleted Files From Destination (Backed up to " + backDelParentDir + ")" + "</p>"
                                End If
                                log = log & "<hr><br> </body> </html>"

                                Dim sw As New StreamWriter(path & "/log.html")
                                sw.Write(log)
                                sw.Close()
                            End If
                            backUpDeletedFiles.Clear()
                        End If

                        If backUpOverwrittenFiles.Count > 0 Then
                            log = log.Remove(log.Length - 24, 24)
                            log = log & "<p>" + "Overwritten Files were backed up to " + backOverParentDir + "</p>" & "<hr><br> </body> </html>"


                            Dim sw As New StreamWriter(path & "/log.html")
                            sw.Write(log)
                            sw.Close()
                        End If
                        backUpOverwrittenFiles.Clear()


                        If result = 1 Then
                            Console.WriteLine(" Failed to Sync (Remote Host Unreachable)")
                            completedFlag -= 1
                        ElseIf result = 3 Then
                            Console.WriteLine(" Failed to Sync (Invalid Src/Dst Folders)")
                            completedFlag -= 1
                        ElseIf result = 4 Then
                            Console.WriteLine(" Failed to Sync (Check Log For Error)")
                            completedFlag -= 1
                        Else : Console.WriteLine("Completed")
                        End If
                    Next
                Else
                    Console.WriteLine("All slots are empty")
                End If
                Console.WriteLine(vbCrLf & "Sync completed")
            Else : Console.WriteLine("usage: sync -s, s =slots, ex:1,2,3 (a for all)")
            End If
        Catch ex As Exception
            Console.WriteLine("usage: sync -s, s =slots, ex:1,2,3 (a for all)")
        End Try
    End Sub

    ''' <summary>
    ''' Runs one pass for a slot. flag 0 copies source to destination over the whole tree. flag 1
    ''' copies destination to source, starting from files, a listing taken earlier. Returns 0 on
    ''' success, 1 when a network host does not answer its ping, 2 when the thread is aborted, 3
    ''' for a missing folder and 4 for any other exception.
    ''' </summary>
    Public Function syncSub(ByVal slotNum As Integer, ByVal flag As Integer, ByVal files() As String) As Integer
        ' Resets the shared state from the previous pass so that row numbering and the
        ' access-denied list start fresh.
        syncCount = 1
        accessDenied = ""

        ''Sync SRC to DST
        If flag = 0 Then
            ' Flag 0 scans the source and writes to the destination; any other flag swaps them.
            ' The trailing backslash lets callers build paths as dir2 & relative path and get a
            ' relative path by stripping dir1.
            dir1 = srcArray(slotNum) & "\"
            dir2 = dstArray(slotNum) & "\"
            'Sync DST to SRC
        Else
            dir1 = dstArray(slotNum) & "\"
            dir2 = srcArray(slotNum) & "\"
        End If

        ''Operations to update the log file, this opens the log.html file in path'
        Dim logText As String

        Try
            logText = ""
            ' Starts from the existing log so that each pass appends a section; a missing file
            ' starts an empty log.
            If File.Exists(path & "\log.html") Then
                Dim sr As New StreamReader(path & "\log.html")
                logText = sr.ReadToEnd
                sr.Close()
                sr.Dispose()
            End If

            ' Cuts 16 characters: the 15 of "</body> </html>" plus the space before them. This
            ' leaves the previous section ending in "<hr><br>", so the new section continues the
            ' same body.
            If logText.EndsWith("</body> </html>") Then
                log = logText.Remove(logText.Length - 16, 16)
            Else
                log = logText
            End If

            ' Appends the section head and the start of the Synced Files table. The heading and
            ' table header after the File Types line are exactly 298 characters long, the amount
            ' the catch blocks below cut off.
            log = log + "<body><p><b>Start Time: </b>" + System.DateTime.Now.ToString(dateFormat & " " & timeFormat) + "  </p>" _
            + "<p><b>Source: </b>" + dir1 + " </p>" + "<p><b>Destination: </b>" + dir2 + " </p>" + "<p><b>File Types: </b>" + typeArray(slotNum) + "\" + " </p>" _
            + "<br><h4 style= ""text-align:center"">Synced Files</h4>" _
             + "<table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=610px style=""font-weight: bold"">File Name <td width=60px style=""font-weight: bold"">File Size<td width=60px style=""font-weight: bold"">Status"

            ''These two lines check whether the network folder being accessed is reachable
            Dim pingNetFolder As String = dir1
            Dim netPing As New System.Net.NetworkInformation.Ping

            Dim netReply As System.Net.NetworkInformation.PingReply
            ' Only UNC paths are pinged; "\\srv\data\" pings "srv". A ping that throws or gets no
            ' answer leads to return value 1.
            If pingNetFolder.StartsWith("\\") Then
                pingNetFolder = pingNetFolder.Remove(0, 2)
                netReply = netPing.Send(pingNetFolder.Remove(pingNetFolder.IndexOf("\")))
                If netReply.Status <> System.Net.NetworkInformation.IPStatus.Success Then Throw New System.Net.NetworkInformation.PingException(netReply.Status.ToString)
            End If


            ''The synchronization function
            If flag = 0 Then
                ' The forward pass walks the whole tree live. The reverse pass starts from the
                ' list taken before the forward pass and descends live only into folders in that
                ' list.
                copyDirectory(dir1, slotNum)
            ElseIf flag = 1 Then
                copyIntialDstFiles(files, slotNum)
            End If



            ' Set only in memory; besides serving as the end time in the log, it is replaced by
            ' the file's value on the next readXmlFile.
            lastSyncArray(slotNum) = System.DateTime.Now.ToString(dateFormat & " " & timeFormat)


            log = log + "</table>" & "<br>"
            ' syncCount still at 1 means no rows were added. Removing 310 characters takes off the
            ' 12 of "</table><br>" just appended plus the 298-character heading and table header,
            ' so the empty table is replaced by a single heading.
            If syncCount = 1 Then
                log = log.Remove(log.Length - 310)
                log = log + "<h4 style= ""text-align:center"">No Files Were Synced</h4>"
            End If

            ''The log file is written here


            If accessDenied <> "" Then
                log = log + "<p>" & "Access Denied Folders: " & accessDenied & "</p>"
            End If

            ' Closes the section with the end time and a count of syncCount - 1 files, followed by
            ' the 24-character footer that sync and syncall strip when they append.
            log = log + "<p> <b> End Time: </b>" + lastSyncArray(slotNum) + "</p> <p>" + (syncCount - 1).ToString() + " Files Synced</p>" + "<hr><br> </body> </html>"

            Dim sw As New StreamWriter(path & "/log.html")
            sw.Write(log)
            sw.Close()

        Catch pingError As System.Net.NetworkInformation.PingException
            ' Cuts the last 298 characters, which are the Synced Files heading and table header. A
            ' ping failure happens before any row is added, so only those are removed.
            log = log.Remove(log.Length - 298)
            log = log + "<h4 style= ""text-align:center"">No Files Were Synced (Network Host Unreachable)</h4>" + "<hr><br> </body> </html>"
            Dim sw As New StreamWriter(path & "/log.html")
            sw.Write(log)
            sw.Close()
            syncCount = 1
            Return 1
        Catch abortError As Threading.ThreadAbortException
            If accessDenied <> "" Then
                log = log + "</table>" & "<p>Access Denied Folders:" + accessDenied + " </p>" _
                + "<p><b>Syncing Operation Cancelled </b></p> <hr><br> </body> </html>"
            End If
            log = log + "</table>" + "<p><b>Syncing Operation Cancelled </b></p> <hr><br> </body> </html>"

            Dim sw As New StreamWriter(path & "/log.html")
            sw.Write(log)
            sw.Close()
            syncCount = 1
            Return 2
        Catch folderError As System.IO.DirectoryNotFoundException
            ' A DirectoryNotFoundException, such as one from listing a folder that does not exist,
            ' gives code 3.
            log = log.Remove(log.Length - 298)
            log = log + "<h4 style= ""text-align:center"">No Files Were Synced (Selected folders invalid)</h4>" + "<hr><br> </body> </html>"
            Dim sw As New StreamWriter(path & "/log.html")
            sw.Write(log)
            sw.Close()
            syncCount = 1
            Return 3
        Catch ex As Exception
            ' Any other failure puts the exception message into the heading and returns 4.
            log = log.Remove(log.Length - 298)
            log = log + "<h4 style= ""text-align:center"">" + ex.Message + "</h4>" + "<hr><br> </body> </html>"
            Dim sw As New StreamWriter(path & "/log.html")
            sw.Write(log)
            sw.Close()
            syncCount = 1
            Return 4
        End Try

        syncCount = 1
        Return 0
    End Function

    ''' <summary>
    ''' Recursively copies from dir1 into dir2 for the folder parent, which is dir1 itself on the
    ''' first call. A file missing from dir2 is copied, and a file present in both is overwritten
    ''' only when the dir1 copy is newer. Under Full Mirror, a file missing from dir2 is removed
    ''' from dir1 instead of copied. Each copied file adds a numbered row to log.
    ''' </summary>
    Public Sub copyDirectory(ByVal parent As String, ByVal slotNum As Integer)
        Dim dirFiles() As String
        Dim dirInfo As New DirectoryInfo(dir1)
        ' Backup roots are the slot's backup folder plus the scanned folder's name and the current
        ' time in ddMMyyyy-HHmmss form inside brackets, recomputed on every call.
        backDelParentDir = backupDelArray(slotNum) + "\" + dirInfo.Name + "[" + DateTime.Now.ToString("ddMMyyyy-HHmmss") + "]"
        backOverParentDir = backupOverArray(slotNum) + "\" + dirInfo.Name + "[" + DateTime.Now.ToString("ddMMyyyy-HHmmss") + "]"

        ' Held in a local for the duration of the synchronous CopyFileEx calls in this method, so
        ' the delegate is not collected while native code can still call it.
        Dim progressRoutine As New CopyProgressRoutine(AddressOf CopyProgress)
        Try
            dirFiles = Directory.GetFileSystemEntries(parent)
            For Each entry As String In dirFiles
                Dim entryInfo As New FileInfo(entry)
                Dim fileDir As String = entry
                ' Relative path: with dir1 = "C:\a\" and entry "C:\a\sub\x.txt", fileDir is
                ' "sub\x.txt", and dir2 & fileDir maps it onto the other tree.
                fileDir = fileDir.Replace(dir1, "")


                ' Folders are created in dir2 before descending. Under Full Mirror, a folder
                ' absent from dir2 is not created, yet descending into it still visits its files,
                ' which then count as missing from dir2.
                If Directory.Exists(entry) Then
                    If (directionArray(slotNum) = "Full Mirror") And Not Directory.Exists(dir2 & fileDir) Then
                        copyDirectory(entry, slotNum)
                    Else
                        Directory.CreateDirectory(dir2 & fileDir)
                        copyDirectory(entry, slotNum)
                    End If

                ElseIf File.Exists(dir2 & fileDir) Then
                    ' Positive when the dir1 file is newer. Flooring to whole seconds ignores
                    ' differences under one second: 0.9 s floors to 0 and is skipped, while 1.2 s
                    ' floors to 1 and overwrites. An older dir1 file is never copied over a newer
                    ' one.
                    Dim timeDifference As TimeSpan = File.GetLastWriteTime(dir1 & fileDir) - File.GetLastWriteTime(dir2 & fileDir)
                    If Math.Floor(timeDifference.TotalSeconds) > 0 Then
                        ' typeArray holds extensions without dots, each ended by ";", such as
                        ' "jpg;png;". A leading "!" turns the list into an exclusion list, and
                        ' ".*" matches every file. An entry must match the extension whole, in
                        ' lower case, so a file with no extension matches none.
                        If (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False) _
                        And (typeArray(slotNum).ToString.StartsWith("!"))) _
                        Or (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";")) _
                        And (typeArray(slotNum).ToString.StartsWith("!") = False)) _
                        Or (typeArray(slotNum) = ".*") Then
                            ' When an overwrite-backup folder is set, the existing dir2 file is
                            ' moved under backOverParentDir at the same relative path before the
                            ' copy replaces it.
                            If backupOverArray(slotNum) <> String.Empty Then
                                ' Removing the file name leaves the relative folder: "sub\x.txt"
                                ' minus "x.txt" is "sub\". Directory.CreateDirectory creates every
                                ' missing level of the path.
                                If Directory.Exists(backOverParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length)) = False Then
                                    Directory.CreateDirectory(backOverParentDir)
                                    Directory.CreateDirectory(backOverParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length))
                                End If

                                backUpOverwrittenFiles.Add(entry)
                                File.Move(dir2 & fileDir, backOverParentDir & "\" & fileDir)
                            End If
                            Try
                                ' CopyFileEx returns nonzero on success, and only then is an
                                ' Overwritten row logged. A zero return with a backup moves the
                                ' saved file back into place.
                                If CopyFileEx(entry, dir2 & fileDir, progressRoutine, 0, 0, 4) <> 0 Then
                                    log = log + "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + fileDir + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>Overwritten"
                                    syncCount += 1
                                ElseIf backupOverArray(slotNum) <> String.Empty Then
                                    File.Move(backOverParentDir & "\" & fileDir, dir2 & fileDir)
                                End If
                            Catch ex As Exception
                                ' An exception during the copy deletes the dir2 file.
                                File.Delete(dir2 & fileDir)
                            End Try


                        End If
                    End If
                Else
                    ' File absent from dir2 that passes the same type filter as above.
                    If (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False) And (typeArray(slotNum).ToString.StartsWith("!"))) _
                  Or (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";")) And (typeArray(slotNum).ToString.StartsWith("!") = False)) _
                  Or (typeArray(slotNum) = ".*") Then

                        ' Full Mirror records the unmatched file for the deleted-files table and
                        ' takes it out of dir1, moving it to the delete-backup folder when one is
                        ' set.
                        If directionArray(slotNum) = "Full Mirror" Then
                            backUpDeletedFiles.Add(entry)
                            If backupDelArray(slotNum) <> String.Empty Then

                                If Directory.Exists(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length)) = False Then
                                    Directory.CreateDirectory(backDelParentDir)
                                    Directory.CreateDirectory(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length))
                                End If
                                File.Move(entry, backDelParentDir & "\" & fileDir)
                            Else
                                File.Delete(entry)
                            End If
                        Else
                            Try
                                ' A New row is added only on a nonzero CopyFileEx return, so a
                                ' failed copy leaves no row.
                                If CopyFileEx(entry, dir2 & fileDir, progressRoutine, 0, 0, 4) <> 0 Then
                                    log = log + "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + fileDir + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>New"
                                    syncCount += 1
                                End If
                            Catch ex As Exception
                                File.Delete(dir2 + fileDir)
                            End Try
                        End If
                    End If
                End If
            Next
        Catch accessError As UnauthorizedAccessException
            ' Adds the folder that could not be read; entries already handled in it stay
            ' processed.
            accessDenied &= parent & ","
        End Try
        ' Runs at the end of every call, recursive ones included, so dir2 is pruned once per
        ' folder visited. With a filter other than ".*", this removes folders created in dir2 that
        ' ended up with no matching files.
        If typeArray(slotNum) <> ".*" Then
            delEmpty(dir2, slotNum)
        End If
    End Sub

    ''' <summary>
    ''' Reverse-pass counterpart of copyDirectory. The top level comes from files, a destination
    ''' listing taken before the forward pass, so entries the forward pass just copied in are not
    ''' copied back. Folders in the list are handed to copyDirectory, which walks them live, and
    ''' each entry gets the same newer-wins rule, type filter, backups and Full Mirror handling.
    ''' </summary>
    Public Sub copyIntialDstFiles(ByVal files() As String, ByVal slotNum As Integer)
        ' dir1 is the destination in this pass, so the backup folders are named after it.
        Dim dirInfo As New DirectoryInfo(dir1)
        backDelParentDir = backupDelArray(slotNum) + "\" + dirInfo.Name + "[" + DateTime.Now.ToString("ddMMyyyy-HHmmss") + "]"
        backOverParentDir = backupOverArray(slotNum) + "\" + dirInfo.Name + "[" + DateTime.Now.ToString("ddMMyyyy-HHmmss") + "]"

        Dim progressRoutine As New CopyProgressRoutine(AddressOf CopyProgress)
        Try
            ' An empty list copies nothing and leaves syncCount at 1, so syncSub logs "No Files
            ' Were Synced".
            For Each entry As String In files
                Dim entryInfo As New FileInfo(entry)
                Dim fileDir As String = entry
                fileDir = fileDir.Replace(dir1, "")


                If Directory.Exists(entry) Then
                    If (directionArray(slotNum) = "Full Mirror") And Not Directory.Exists(dir2 & fileDir) Then
                        copyDirectory(entry, slotNum)
                    Else
                        Directory.CreateDirectory(dir2 & fileDir)
                        copyDirectory(entry, slotNum)
                    End If

                ElseIf File.Exists(dir2 & fileDir) Then
                    Dim timeDifference As TimeSpan = File.GetLastWriteTime(dir1 & fileDir) - File.GetLastWriteTime(dir2 & fileDir)
                    If Math.Floor(timeDifference.TotalSeconds) > 0 Then
                        If (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False) _
                        And (typeArray(slotNum).ToString.StartsWith("!"))) _
                        Or (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";")) _
                        And (typeArray(slotNum).ToString.StartsWith("!") = False)) _
                        Or (typeArray(slotNum) = ".*") Then
                            If backupOverArray(slotNum) <> String.Empty Then
                                If Directory.Exists(backOverParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length)) = False Then
                                    Directory.CreateDirectory(backOverParentDir)
                                    Directory.CreateDirectory(backOverParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length))
                                End If

                                backUpOverwrittenFiles.Add(entry)
                                File.Move(dir2 & fileDir, backOverParentDir & "\" & fileDir)
                            End If
                            Try
                                If CopyFileEx(entry, dir2 & fileDir, progressRoutine, 0, 0, 4) <> 0 Then
                                    log = log + "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + fileDir + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>Overwritten"
                                    syncCount += 1
                                ElseIf backupOverArray(slotNum) <> String.Empty Then
                                    File.Move(backOverParentDir & "\" & fileDir, dir2 & fileDir)
                                End If
                            Catch ex As Exception
                                File.Delete(dir2 & fileDir)
                            End Try


                        End If
                    End If
                Else
                    If (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False) And (typeArray(slotNum).ToString.StartsWith("!"))) _
                  Or (((";" & typeArray(slotNum).ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";")) And (typeArray(slotNum).ToString.StartsWith("!") = False)) _
                  Or (typeArray(slotNum) = ".*") Then
                        If directionArray(slotNum) = "Full Mirror" Then
                            backUpDeletedFiles.Add(entry)
                            If backupDelArray(slotNum) <> String.Empty Then

                                If Directory.Exists(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length)) = False Then
                                    Directory.CreateDirectory(backDelParentDir)
                                    Directory.CreateDirectory(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length))
                                End If
                                File.Move(entry, backDelParentDir & "\" & fileDir)
                            Else
                                File.Delete(entry)
                            End If
                        Else
                            Try
                                If CopyFileEx(entry, dir2 & fileDir, progressRoutine, 0, 0, 4) <> 0 Then
                                    log = log + "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + fileDir + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>New"
                                    syncCount += 1
                                End If
                            Catch ex As Exception
                                File.Delete(dir2 + fileDir)
                            End Try
                        End If
                    End If
                End If
            Next
        Catch accessError As UnauthorizedAccessException
            ' Records the folder holding the first listed entry as the unreadable one.
            accessDenied &= files(0).Remove(files(0).LastIndexOf("\", files(0).Length)) & ","
        End Try
    End Sub

    ''' <summary>
    ''' Walks dir2 below parent and deletes a folder when it is empty or, under Full Mirror, when
    ''' the matching folder under dir1 is missing; otherwise it descends into it. Each deleted
    ''' folder goes into backUpDeletedFiles.
    ''' </summary>
    Public Sub delEmpty(ByVal parent As String, ByVal slotNum As Integer)
        Dim dirFiles() As String
        dirFiles = Directory.GetFileSystemEntries(parent)
        For Each entry As String In dirFiles
            If Directory.Exists(entry) Then
                ' Relative path of the folder: with dir2 = "D:\b\" and entry "D:\b\old", the path
                ' dir1 & "old" is tested.
                If ((Directory.GetFileSystemEntries(entry).Length = 0 And typeArray(slotNum) <> ".*")) _
                    Or (directionArray(slotNum) = "Full Mirror" And (Not Directory.Exists(dir1 & entry.Replace(dir2, "")) Or Not Directory.Exists(dir2 & entry.Replace(dir2, "")))) Then
                    backUpDeletedFiles.Add(entry)
                    ' Recursive delete removes the folder together with any files inside it, and
                    ' no backup copy is made here.
                    Directory.Delete(entry, True)
                Else
                    delEmpty(entry, slotNum)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Removes from dir2 every file and folder that has no counterpart at the same relative path
    ''' under dir1. It moves each one under backDelParentDir when the slot has a delete-backup
    ''' folder and deletes it otherwise. A missing folder is handled whole in one step, while a
    ''' folder present on both sides is descended. Each removal adds a numbered row to log and
    ''' advances deletedCount; the type filter is not applied here.
    ''' </summary>
    Public Sub deleteMirror(ByVal parent As String, ByVal slotNum As Integer)
        Try
            Dim dirMirror As New DirectoryInfo(dir2)
            ' Backup root named after the destination folder, followed by the current time in
            ' brackets.
            backDelParentDir = backupDelArray(slotNum) + "\" + dirMirror.Name + "[" + DateTime.Now.ToString("ddMMyyyy-HHmmss") + "]"
            Dim dirFiles() As String = Directory.GetFileSystemEntries(parent)
            For Each entry As String In dirFiles
                Dim entryInfo As New FileInfo(entry)
                Dim fileDir As String = entry
                ' Path relative to dir2, tested against dir1 at the same relative location.
                fileDir = fileDir.Replace(dir2, "")
                If Directory.Exists(entry) Then

                    If Not Directory.Exists(dir1 & entry.Replace(dir2, "")) Then
                        If backupDelArray(slotNum) <> String.Empty Then
                            If Directory.Exists(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length)) = False Then
                                Directory.CreateDirectory(backDelParentDir)
                                Directory.CreateDirectory(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length))
                            End If
                            ' Directory.Move carries the folder and its contents into the backup
                            ' tree.
                            Directory.Move(entry, backDelParentDir & "\" & fileDir)
                        Else
                            Directory.Delete(entry, True)
                        End If

                        log = log + "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + entry.Replace(dir2, "")
                        deletedCount += 1
                    Else : deleteMirror(entry, slotNum)
                    End If
                ElseIf Not File.Exists(dir1 & fileDir) Then
                    If backupDelArray(slotNum) <> String.Empty Then
                        If Directory.Exists(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length)) = False Then
                            Directory.CreateDirectory(backDelParentDir)
                            Directory.CreateDirectory(backDelParentDir & "\" & fileDir.Remove(fileDir.Length - entryInfo.Name.Length))
                        End If
                        File.Move(entry, backDelParentDir & "\" & fileDir)
                    Else
                        File.Delete(entry)
                    End If

                    log = log + "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + entry.Replace(dir2, "")
                    deletedCount += 1

                End If

            Next
        Catch accessError As UnauthorizedAccessException
            ' An unreadable folder is added to accessDenied, and the rest of this folder's listing
            ' is skipped.
            accessDenied &= parent & ","
        End Try
    End Sub

    ''' <summary>
    ''' Formats a byte count in binary units, dividing by 1024 per step and rounding to two
    ''' decimals: 512 gives "512 Bytes", 1536 gives "1.5 KB", and 5242880 gives "5 MB". Anything
    ''' from 1024^4 up is shown in TB, and the decimal separator follows the current culture.
    ''' </summary>
    Public Function bitRepresentation(ByVal fileSize As Double) As String
        If fileSize < 1024 Then 'True for bytes
            Return (Math.Round(fileSize, 3)).ToString + " Bytes"
        ElseIf fileSize >= 1024 And fileSize < 1024 ^ 2 Then
            Return (Math.Round(fileSize / 1024, 2)).ToString + " KB"
        ElseIf fileSize >= 1024 ^ 2 And fileSize < 1024 ^ 3 Then
            Return (Math.Round(fileSize / (1024 ^ 2), 2)).ToString + " MB"
        ElseIf fileSize >= 1024 ^ 3 And fileSize < 1024 ^ 4 Then
            Return (Math.Round(fileSize / (1024 ^ 3), 2)).ToString + " GB"
        Else : Return (Math.Round(fileSize / (1024 ^ 4), 2)).ToString + " TB"
        End If


    End Function
End Module
