Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into "", and every double quote is removed
    ''' so the value cannot close the quoted argument it is placed in on the Net Use command line.
    ''' </summary>
    Private Function netArg(ByVal value As Object) As String
        Return Replace(value & "", Chr(34), "")
    End Function

    ''' <summary>
    ''' Runs the sync for each selected grid row in order: it connects any remote shares with the
    ''' row's credentials, syncs left to right, then for Two Way and Full Mirror right to left,
    ''' appends deletion and backup sections to the HTML log, sets the row's status image, and
    ''' disconnects the shares. The UI and Timer1 are restored on both the normal path and the
    ''' failure path.
    ''' </summary>
    Private Sub syncThread()
        ' Timer1 stays on for the whole run and is switched off again at both exits below.
        Timer1.Enabled = True

        Dim errored As Integer
        Dim message As String = ""
        accessDenied = ""
        Dim j As Integer = 0
        errored = 0
        'hide the images in the  datagrid
        While j < DataGridView1.RowCount
            ' Every row's status image is cleared first, so rows that are not selected show no
            ' stale result from an earlier run.
            hideImage(j)
            j += 1
        End While

        Dim srcEncryptedPass, dstEncryptedPass, srcPass, dstPass As String
        Dim srcPssIndex, dstPssIndex As Integer
        Dim srcConvNum, dstConvNum As String
        Dim fileWriter As StreamWriter

        j = 0
        Dim errCount As Integer
        Try
            errCount = 0
            ' syncedSize is reset once per run, not per row, so it accumulates bytes across all
            ' selected slots.
            syncedSize = 0

            While j < DataGridView1.RowCount
                If DataGridView1.Rows(j).Selected Then
                    loadingImage(j)


                    ' Column indices follow the grid's column order: 1 source, 2 destination, 3
                    ' file types, 4 direction, 5 last sync, 8 delete-backup folder, 11 and 12
                    ' source user and stored password, 13 and 14 destination user and stored
                    ' password.
                    srcEncryptedPass = DataGridView1(12, j).Value
                    dstEncryptedPass = DataGridView1(14, j).Value

                    ' A blank source user name means no share is connected for the source.
                    If DataGridView1(11, j).Value.Replace(" ", "") <> "" Then
                        srcPass = ""
                        ' The stored value is consumed from the front. The number before the first
                        ' occurrence of what getNextCharIndex returns is divided by 23 and turned
                        ' into one character, then that number and its separator are removed,
                        ' until the string is empty.
                        While srcEncryptedPass.ToString <> ""   'convert the src pass from bite to ascii
                            srcPssIndex = 0
                            srcConvNum = srcEncryptedPass.ToString.Substring(srcPssIndex, srcEncryptedPass.ToString.IndexOf(getNextCharIndex(srcEncryptedPass.ToString)))
                            srcPass &= Chr(srcConvNum / 23)
                            srcEncryptedPass = srcEncryptedPass.ToString.Remove(srcPssIndex, srcEncryptedPass.ToString.IndexOf(getNextCharIndex(srcEncryptedPass.ToString)) + 1)
                        End While
                        ' Shell with Wait set to True hides the window and blocks until net use
                        ' exits; its exit code is not read here.
                        Shell("Net Use " & Chr(34) & netArg(DataGridView1(1, j).Value) & Chr(34) & " /user:" & Chr(34) & netArg(DataGridView1(11, j).Value) & Chr(34) & " " & Chr(34) & netArg(srcPass) & Chr(34), AppWinStyle.Hide, True)
                    End If

                    ' Same conversion and connection as above, for the destination user and share.
                    If DataGridView1(13, j).Value.Replace(" ", "") <> "" Then
                        dstPass = ""
                        While dstEncryptedPass.ToString <> ""   'convert the dst pass from bite to ascii
                            dstPssIndex = 0
                            dstConvNum = dstEncryptedPass.ToString.Substring(dstPssIndex, dstEncryptedPass.ToString.IndexOf(getNextCharIndex(dstEncryptedPass.ToString)))
                            dstPass &= Chr(dstConvNum / 23)
                            dstEncryptedPass = dstEncryptedPass.ToString.Remove(dstPssIndex, dstEncryptedPass.ToString.IndexOf(getNextCharIndex(dstEncryptedPass.ToString)) + 1)
                        End While
                        Shell("Net Use " & Chr(34) & netArg(DataGridView1(2, j).Value) & Chr(34) & " /user:" & Chr(34) & netArg(DataGridView1(13, j).Value) & Chr(34) & " " & Chr(34) & netArg(dstPass) & Chr(34), AppWinStyle.Hide, True)
                    End If

                    Dim files() As String = Nothing
                    ' The destination listing is taken before the forward pass, so the reverse
                    ' pass receives only entries that existed in the destination before
                    ' left-to-right copying added any. It stays Nothing for other directions or
                    ' when the destination is missing.
                    If (DataGridView1(4, j).Value = "Two Way" Or DataGridView1(4, j).Value = "Full Mirror") And Directory.Exists(DataGridView1(2, j).Value) Then
                        files = Directory.GetFileSystemEntries(DataGridView1(2, j).Value & "\")
                    End If
                    ' sync returns 0 on success, 1 for an unreachable host, 2 when cancelled, 3
                    ' for invalid folders and 4 for any other error.
                    errored = sync(j, 0, files, 1, 2)    'sync from src folder to dst folder (left to right)

                    If DataGridView1(4, j).Value = "Full Mirror" Then
                        '--------------------------------New Log File Writing-------------------
                        If backUpDeletedFiles.Count > 0 Then
                            ' The last 24 characters are exactly "<hr><br> </body> </html>".
                            ' Removing them lets a new section be appended, and the footer is
                            ' written back at the end of the block.
                            log = log.Remove(log.Length - 24, 24)
                            log &= "<br><h4 style= ""text-align:center"">Deleted Files From Destination</h4><table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                            deletedCount = 1
                            ' The list is drained from the front, so each deleted entry gets its
                            ' row number and the list is empty afterwards; deletedCount ends one
                            ' above the number logged.
                            While backUpDeletedFiles.Count > 0
                                log &= "<tr><td width=30px>" & deletedCount.ToString & "<td width=640px>" & backUpDeletedFiles(0)
                                deletedCount += 1
                                backUpDeletedFiles.RemoveAt(0)
                            End While

                            log &= "</table><p>" & deletedCount - 1 & " Files/Folders Deleted<br>"
                            If DataGridView1(8, j).Value <> String.Empty Then
                                log &= "<br>Deleted Files From Destination (Backed up to " & backDelParentDir & ")</p>"
                            End If
                            log &= "<hr><br> </body> </html>"

                            fileWriter = New StreamWriter(path & "/log.html")
                            fileWriter.Write(log)
                            fileWriter.Close()
                        End If
                        ' Cleared even when empty, so entries from this pass cannot appear in the
                        ' section written after the reverse pass.
                        backUpDeletedFiles.Clear()

                    End If

                    ' This overwritten-files note is written after each pass that recorded
                    ' backups, again removing and restoring the 24-character footer.
                    If backUpOverwrittenFiles.Count > 0 Then
                        log = log.Remove(log.Length - 24, 24)
                        log &= "<p><p>Overwritten Files were backed up to " & backOverParentDir & "</p><hr><br> </body> </html>"

                        fileWriter = New StreamWriter(path & "/log.html")
                        fileWriter.Write(log)
                        fileWriter.Close()
                    End If
                    backUpOverwrittenFiles.Clear()

                    ' Half Mirror has no reverse pass. Instead, deleteMirror is handed the
                    ' destination path after the deletion table header has been appended and
                    ' deletedCount set to 1.
                    If DataGridView1(4, j).Value = "Half Mirror" And Directory.Exists(DataGridView1(2, j).Value) Then
                        log = log.Remove(log.Length - 24, 24)
                        log &= "<br><h4 style= ""text-align:center"">Deleted Files From Destination"

                        If DataGridView1(8, j).Value <> String.Empty Then
                            log &= " (backed up to " & backDelParentDir & ")"
                        End If
                        log &= "</h4><table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                        deletedCount = 1

                        deleteMirror(DataGridView1(2, j).Value & "\", j)

                        ' If deletedCount is still 1, no deletions were counted and the file is
                        ' not rewritten here.
                        If deletedCount > 1 Then
                            log &= "</table><p>" & deletedCount - 1 & " Files/Folders Deleted</p><hr><br> </body> </html>"

                            fileWriter = New StreamWriter(path & "/log.html")
                            fileWriter.Write(log)
                            fileWriter.Close()
                        End If
                        '----------------------------------------------------
                    ElseIf (DataGridView1(4, j).Value = "Two Way" Or DataGridView1(4, j).Value = "Full Mirror") And Directory.Exists(DataGridView1(2, j).Value) Then
                        ' The reverse pass gets flag 1 and swapped columns, so dir1 becomes the
                        ' destination. Its code replaces errored only when the forward pass
                        ' reported 0, so the first failure is the one shown.
                        Dim reverseErrored As Integer = sync(j, 1, files, 2, 1)   'sync from dst folder to src folder (right to left)
                        If errored = 0 Then errored = reverseErrored
                    End If

                    ' Second Full Mirror section: it reports deletions recorded during the reverse
                    ' pass.
                    If DataGridView1(4, j).Value = "Full Mirror" Then
                        '--------------------------------New Log File Writing-------------------
                        If backUpDeletedFiles.Count > 0 Then
                            log = log.Remove(log.Length - 24, 24)
                            log &= "<br><h4 style= ""text-align:center"">Deleted Files From Destination</h4><table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=640px style=""font-weight: bold"">File/Folder Name"
                            deletedCount = 1
                            While backUpDeletedFiles.Count > 0
                                log &= "<tr><td width=30px>" & deletedCount.ToString & "<td width=640px>" & backUpDeletedFiles(0)
                                deletedCount += 1
                                backUpDeletedFiles.RemoveAt(0)
                            End While

                            log &= "</table><p>" & deletedCount - 1 & " Files/Folders Deleted<br>"
                            If DataGridView1(8, j).Value <> String.Empty Then
                                log &= "<br>Deleted Files From Destination (Backed up to " & backDelParentDir & ")</p>"
                            End If
                            log &= "<hr><br> </body> </html>"

                            fileWriter = New StreamWriter(path & "/log.html")
                            fileWriter.Write(log)
                            fileWriter.Close()
                        End If
                        backUpDeletedFiles.Clear()

                    End If

                    If backUpOverwrittenFiles.Count > 0 Then
                        log = log.Remove(log.Length - 24, 24)
                        log &= "<p>Overwritten Files were backed up to " & backOverParentDir & "</p><hr><br> </body> </html>"

                        fileWriter = New StreamWriter(path & "/log.html")
                        fileWriter.Write(log)
                        fileWriter.Close()
                    End If
                    backUpOverwrittenFiles.Clear()

                    ' Failures decrement errCount here and the shared increment below adds it
                    ' back, so errCount counts only rows that did not fail with code 1, 3 or 4.
                    ' Code 2 falls to the Else branch.
                    If errored = 1 Then
                        message &= vbNewLine & "Slot " & j + 1 & " Failed to Sync (Remote Host Unreachable)" & vbNewLine
                        errCount -= 1
                        errorImage(j)
                    ElseIf errored = 3 Then
                        message &= vbNewLine & "Slot " & j + 1 & " Failed to Sync (Invalid Src/Dst Folders)" & vbNewLine
                        errCount -= 1
                        errorImage(j)
                    ElseIf errored = 4 Then
                        message &= vbNewLine & "Slot " & j + 1 & " Failed to Sync (Check Log For Error)" & vbNewLine
                        errCount -= 1
                        errorImage(j)
                    Else
                        completedImage(j)
                    End If

                    errCount += 1
                End If

                ' Disconnects run only for selected rows with a user name, matching the rows
                ' connected above.
                If DataGridView1.Rows(j).Selected AndAlso DataGridView1(11, j).Value.Replace(" ", "") <> "" Then   'disconnect the src folder shared on the src pc as long as its remote
                    Shell("Net Use " & Chr(34) & netArg(DataGridView1(1, j).Value) & Chr(34) & " /delete", AppWinStyle.Hide, True)
                End If

                If DataGridView1.Rows(j).Selected AndAlso DataGridView1(13, j).Value.Replace(" ", "") <> "" Then   'disconnect the dst folder shared on the dst pc as long as its remote
                    Shell("Net Use " & Chr(34) & netArg(DataGridView1(2, j).Value) & Chr(34) & " /delete", AppWinStyle.Hide, True)
                End If
                j += 1
            End While

            progressHide()
            toolStripEnable()
            resetMenuItems()
            dataGridEnable()
            Timer1.Enabled = False
            changeWindowTitle("FileMyster")
            changeNotifyIconText("FileMyster")

            ' With no successes and nothing selected, the run is reported as having no slots;
            ' otherwise it reports the success count and the collected messages.
            If errCount > 0 Or DataGridView1.SelectedRows.Count > 0 Then
                changeStatusLabel("Sync Completed")
                MsgBox(errCount.ToString & " Slot(s) Synced" & vbNewLine & message, MsgBoxStyle.Information, "Sync Complete")
            Else
                changeStatusLabel("Ready")
                MsgBox("No Slot(s) selected to sync", MsgBoxStyle.Information, "Sync Complete")
            End If
        Catch ex As Exception
            progressHide()
            toolStripEnable()
            resetMenuItems()
            ' j still holds the row being processed when the exception was raised, so only that
            ' row and the ones after it have their images hidden.
            While j < DataGridView1.RowCount
                hideImage(j)
                j += 1
            End While

            dataGridEnable()
            Timer1.Enabled = False
            changeWindowTitle("FileMyster")
            changeNotifyIconText("FileMyster")
            ' Stopping the sync aborts this thread, and that exception is not shown to the user.
            If Not TypeOf ex Is ThreadAbortException Then MsgBox("Sync failed (" & ex.Message & ")", MsgBoxStyle.Critical, "FileMyster")
        End Try

    End Sub

    ''' <summary>
    ''' Syncs one direction of one row. It resets the per-pass counters, reopens the HTML log and
    ''' appends a header, pings the source host for UNC paths, copies, then closes the table and
    ''' writes the log. Each failure rewrites the log and maps the exception to a result code. Flag
    ''' 0 copies from the dir1 tree, and flag 1 copies from the given destination listing.
    ''' </summary>
    Function sync(ByVal rowNum As Integer, ByVal flag As Integer, ByVal files() As String, ByVal srcDir As Integer, ByVal dstDir As Integer) As Integer
        'writes the log to html file
        syncCount = 1 'resets sync count in case previously synced
        accessDenied = ""
        ' dir1 and dir2 are class fields rather than locals and always end with a backslash.
        dir1 = DataGridView1(srcDir, rowNum).Value & "\"
        dir2 = DataGridView1(dstDir, rowNum).Value & "\"

        Try
            If Not File.Exists(path & "\log.html") Then writeOriginalLog()
            Dim fileReader As StreamReader
            fileReader = New StreamReader(path & "\log.html")
            Dim logText As String = fileReader.ReadToEnd()
            fileReader.Close()
            fileReader.Dispose()

            ' The file ends with " </body> </html>", which is 16 characters including the leading
            ' space; removing them lets this run's body be appended, so the file accumulates every
            ' run.
            If logText.EndsWith("</body> </html>") Then
                log = logText.Remove(logText.Length - 16, 16)
            Else
                log = logText
            End If
            ' The table header from "<br><h4" through "Status" is exactly 298 characters. The
            ' removals of 298 and 310 characters below depend on that length, so changing this
            ' markup means changing those numbers.
            log &= "<body><p><b>Start Time: </b>" & Date.Now.ToString(dateFormat & " " & timeFormat) & "  </p>" _
                  & "<p><b>Source: </b>" & dir1 & " </p>" _
                  & "<p><b>Destination: </b>" & dir2 & " </p>" _
                  & "<p><b>File Types: </b>" & DataGridView1(3, rowNum).Value & " </p>" _
                  & "<br><h4 style= ""text-align:center"">Synced Files</h4><table width=760 align= center cellspacing=""0""> <tr><td width=30px style=""font-weight: bold"">No. <td width=610px style=""font-weight: bold"">File Name <td width=60px style=""font-weight: bold"">File Size<td width=60px style=""font-weight: bold"">Status"

            Dim pinger As Ping
            Dim PS As PingReply
            pinger = New Ping
            ' For a UNC path such as \\host\share\, removing the first two characters and then
            ' everything from the next backslash leaves just host, which is pinged. Local paths
            ' skip the check, and only the source is pinged.
            Dim ipText As String = dir1 'get the IP address from the source folder path
            If ipText.StartsWith("\\") Then
                ipText = ipText.Remove(0, 2)    'strip the object to get the ip address
                PS = pinger.Send(ipText.Remove(ipText.IndexOf("\")))
                ' Throwing PingException routes a failed reply to the handler that returns 1.
                If PS.Status <> IPStatus.Success Then Throw New PingException(PS.Status.ToString)
            End If

            If flag = 0 Then
                copyDirectory(dir1, rowNum) 'start copying
            ElseIf flag = 1 Then
                copyIntialDstFiles(files, rowNum) 'start copying
            End If
            ' The end time goes into the last-sync column and is read back from there for the log.
            DataGridView1(5, rowNum).Value = Date.Now.ToString(dateFormat & " " & timeFormat)

            log &= "</table><br>"
            ' syncCount starts at 1, so a value of 1 means no file was counted. The 310 characters
            ' are the 298-character table header plus the 12 characters of "</table><br>", so the
            ' empty table is replaced by a single heading.
            If syncCount = 1 Then
                log = log.Remove(log.Length - 310)
                log &= "<h4 style= ""text-align:center"">No Files Were Synced</h4>"
            End If
            If accessDenied <> "" Then
                log &= "<p>Access Denied Folders: " & accessDenied & "</p>"
            End If
            ' syncCount - 1 is the number of files logged for this pass.
            log &= "<p> <b> End Time: </b>" & DataGridView1(5, rowNum).Value & "</p> <p>" & syncCount - 1 & " Files Synced</p><hr><br> </body> </html>"

            Dim fileWriter As StreamWriter
            fileWriter = New StreamWriter(path & "/log.html")
            fileWriter.Write(log)
            fileWriter.Close()

            ' After a Full Mirror pass, delEmpty runs on dir1, which is the destination on the
            ' reverse pass.
            If DataGridView1(4, rowNum).Value = "Full Mirror" Then
                delEmpty(dir1, rowNum)
            End If

        Catch ex As PingException
            ' The ping runs before any copying, so removing 298 characters drops exactly the table
            ' header appended above.
            log = log.Remove(log.Length - 298)
            log &= "<h4 style= ""text-align:center"">No Files Were Synced (Network Host Unreachable)</h4><hr><br> </body> </html>"
            Dim fileWriter As StreamWriter
            fileWriter = New StreamWriter(path & "/log.html")
            fileWriter.Write(log)
            fileWriter.Close()
            syncCount = 1 'resets sync count in case previously synced
            Return 1
        Catch ex As ThreadAbortException
            If accessDenied <> "" Then
                log &= "</table><p>Access Denied Folders:" & accessDenied & " </p><p><b>Syncing Operation Cancelled </b></p> <hr><br> </body> </html>"
            Else
                log &= "</table><p><b>Syncing Operation Cancelled </b></p> <hr><br> </body> </html>"
            End If
            Dim fileWriter As StreamWriter
            fileWriter = New StreamWriter(path & "/log.html")
            fileWriter.Write(log)
            fileWriter.Close()
            syncCount = 1 'resets sync count in case previously synced
            Return 2
        Catch ex As DirectoryNotFoundException
            ' As in the unreachable-host case, the last 298 characters, the length of the table
            ' header, are replaced by a heading naming the failure.
            log = log.Remove(log.Length - 298)
            log &= "<h4 style= ""text-align:center"">No Files Were Synced (Selected folders invalid)</h4><hr><br> </body> </html>"
            Dim fileWriter As StreamWriter
            fileWriter = New StreamWriter(path & "/log.html")
            fileWriter.Write(log)
            fileWriter.Close()
            syncCount = 1 'resets sync count in case previously synced
            Return 3
        Catch ex As Exception
            ' The exception message becomes the heading, and code 4 makes syncThread tell the user
            ' to check the log.
            log = log.Remove(log.Length - 298)
            log &= "<h4 style= ""text-align:center"">" & ex.Message & "</h4><hr><br> </body> </html>"
            Dim fileWriter As StreamWriter
            fileWriter = New StreamWriter(path & "/log.html")
            fileWriter.Write(log)
            fileWriter.Close()
            syncCount = 1 'resets sync count in case previously synced
            Return 4
        End Try

        ' Reset on success too, so the next pass always starts counting from 1.
        syncCount = 1 'resets sync count in case previously synced
        Return 0

    End Function

End Class
