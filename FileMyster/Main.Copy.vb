' Synchronises a source folder tree (dir1) into a destination tree (dir2) for one grid row, whose
' cells give the extension filter (column 3), the mode (column 4) and the backup roots for deleted
' (column 8) and overwritten (column 9) items. copyDirectory walks the source recursively and
' copies files that are new or at least a second newer using CopyFileEx, and copyIntialDstFiles
' does the same for a given list of entries. deleteMirror walks the destination and removes or
' backs up what the source lacks, and the two delEmpty overloads prune folders. All of them work
' through shared form fields for the roots, backup folder names, counters, the HTML log text and
' the status labels.
Imports System.IO
Imports System.Threading


Partial Public Class Main
    Inherits Form

    ''' <summary>
    ''' Recurses into each subfolder of parent, which must lie under dir1. Every call, recursive
    ''' ones included, rebuilds both backup folder names from the current time.
    ''' </summary>
    Public Sub copyDirectory(ByVal parent As String, ByVal rowNum As Integer)
        Dim dirinfo As New System.IO.DirectoryInfo(dir1)
        ' The backup folder is the row's column 8 root, then dir1's own folder name, then the
        ' current time as ddMMyyyy-HHmmss in brackets. Column 9 gives the root for overwritten
        ' files in the same way.
        backDelParentDir = DataGridView1.Item(8, rowNum).Value & "\" & dirinfo.Name & "[" & DateTime.Now.ToString("ddMMyyyy-HHmmss") & "]"
        backOverParentDir = DataGridView1.Item(9, rowNum).Value & "\" & dirinfo.Name & "[" & DateTime.Now.ToString("ddMMyyyy-HHmmss") & "]"
        Dim progressRoutine As New CopyProgressRoutine(AddressOf CopyProgress)
        Try
            Dim dirFiles As String()
            dirFiles = Directory.GetFileSystemEntries(parent)
            Dim entryInfo As System.IO.FileInfo
            Dim relative As String
            For Each entry As String In dirFiles

                entryInfo = New System.IO.FileInfo(entry)
                relative = entry
                ' Every occurrence of dir1 is cut from the path, and the remainder is joined
                ' directly onto dir2. For example, dir1 C:\Src and entry C:\Src\a\b.txt give
                ' \a\b.txt, so the destination is dir2 & "\a\b.txt".
                relative = relative.Replace(dir1, "")
                If IO.Directory.Exists(entry) Then
                    ' In Full Mirror mode, a source folder missing from the destination is not
                    ' created. Its files then reach the missing-file branch below, where Full
                    ' Mirror removes them from the source. In other modes the folder is created
                    ' first so the copies have a target folder.
                    If DataGridView1.Item(4, rowNum).Value = "Full Mirror" And Not IO.Directory.Exists(dir2 & relative) Then
                        copyDirectory(entry, rowNum)
                    Else
                        IO.Directory.CreateDirectory(dir2 & relative)
                        copyDirectory(entry, rowNum)
                    End If
                Else
                    If IO.File.Exists(dir2 & relative) Then
                        ' Only a source that is at least one whole second newer is copied. Source
                        ' 0.5 s newer floors to 0 and is skipped, 1.5 s newer floors to 1 and is
                        ' copied, and a newer destination gives a negative value and is skipped.
                        Dim secondsDiff As TimeSpan = IO.File.GetLastWriteTime(dir1 & relative) - IO.File.GetLastWriteTime(dir2 & relative)
                        If Math.Floor(secondsDiff.TotalSeconds) > 0 Then
                            ' And binds tighter than Or, so a file passes in three cases: the list
                            ' starts with "!" and lacks its extension, the list has no "!" and
                            ' holds it, or the list is ".*". Each entry is matched whole, as the
                            ' lower-case extension without its dot. For example, "!tmp;log;" skips
                            ' .tmp and .log files, and "jpg;png;" copies only those two types.
                            If (";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False And DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!") Or ((";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") And Not DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!")) Or DataGridView1.Item(3, rowNum).Value = ".*" Then
                                fileName = relative
                                ' When column 9 is not blank, the old destination file is moved
                                ' into the overwrite backup under its relative subfolder before
                                ' the copy. The source path is also added to
                                ' backUpOverwrittenFiles.
                                If DataGridView1.Item(9, rowNum).Value <> String.Empty Then
                                    ' The subfolder is the file's path relative to dir1 without the
                                    ' file name. For example, dir1 C:\Src and C:\Src\a\b.txt
                                    ' give \a\, which is recreated under the backup folder.
                                    If Not Directory.Exists(backOverParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length)) Then
                                        Directory.CreateDirectory(backOverParentDir)
                                        Directory.CreateDirectory(backOverParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length))
                                    End If
                                    backUpOverwrittenFiles.Add(entry)

                                    File.Move(dir2 & relative, backOverParentDir & "\" & relative)


                                End If
                                Try
                                    ' A nonzero CopyFileEx result means success. Only then is an
                                    ' HTML row appended, numbered by syncCount and marked
                                    ' Overwritten, and the file's length added to syncedSize,
                                    ' which feeds the copied label.
                                    If CopyFileEx(entry, dir2 & relative, progressRoutine, 0, Nothing, 4) <> 0 Then
                                        log += "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + relative + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>Overwritten"
                                        syncCount += 1
                                        syncedSize += entryInfo.Length
                                    ElseIf DataGridView1.Item(9, rowNum).Value <> String.Empty Then
                                        File.Move(backOverParentDir & "\" & relative, dir2 & relative)
                                    End If
                                Catch ex As Exception
                                    ' A copy that fails is not logged, and the moved out version
                                    ' goes back. If the copy throws, any partly written destination
                                    ' is deleted, so the file counts as missing on the next pass.
                                    IO.File.Delete(dir2 & relative)
                                End Try
                            End If
                        End If
                    Else
                        ' This is the same extension filter as in the overwrite branch, applied
                        ' here to source files that have no destination counterpart.
                        If (";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False And DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!") Or ((";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") And Not DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!")) Or DataGridView1.Item(3, rowNum).Value = ".*" Then
                            fileName = relative
                            ' In Full Mirror mode, a source file missing from the destination is
                            ' recorded in backUpDeletedFiles and taken out of the source. It is
                            ' moved into the deleted-files backup when column 8 is set, or deleted
                            ' outright otherwise. Only in other modes is it copied across and
                            ' logged as New.
                            If DataGridView1.Item(4, rowNum).Value = "Full Mirror" Then
                                backUpDeletedFiles.Add(entry)
                                If DataGridView1.Item(8, rowNum).Value <> String.Empty Then
                                    If Not Directory.Exists(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length)) Then
                                        Directory.CreateDirectory(backDelParentDir)
                                        Directory.CreateDirectory(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length))
                                    End If

                                    File.Move(entry, backDelParentDir & "\" & relative)

                                Else
                                    IO.File.Delete(entry)
                                End If
                            Else
                                Try
                                    If CopyFileEx(entry, dir2 & relative, progressRoutine, 0, Nothing, 4) <> 0 Then
                                        log += "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + relative + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>New"
                                        syncCount += 1
                                        syncedSize += entryInfo.Length
                                    End If
                                Catch ex As Exception
                                    IO.File.Delete(dir2 & relative)
                                End Try
                            End If
                        End If
                    End If
                    ' While sizeThread is still running, the total source size is not yet known,
                    ' so the label shows only the amount copied.
                    If sizeThread.IsAlive = True Then
                        changeCopiedLabel(bitRepresentation(syncedSize) + " of Unknown")
                    Else
                        changeCopiedLabel(bitRepresentation(syncedSize) + " of " + bitRepresentation(srcSize))
                    End If
                End If
                ' The label shows a row of dots that grows from one to twenty and then starts
                ' again at one.
                changefileNameLabel("Looking into files/folders" & dots)
                dots += "."
                If (dots.Length > 20) Then dots = "."
                ' Exits once sizing has finished, the row's size entry is zero or every source
                ' byte has been counted, and both roots still exist. VB gives And and AndAlso
                ' equal precedence, so all of these must hold. Only this recursion level returns,
                ' and the exit skips the delEmpty call below. The caller's loop goes on and tests
                ' again after its own next entry.
                If sizeThread.IsAlive = False AndAlso (Double.Parse(sizeArray.Item(rowNum)) = 0 Or srcSize = syncedSize) And (Directory.Exists(dir1) And Directory.Exists(dir2)) Then Exit Sub
            Next
        Catch ex As UnauthorizedAccessException
            ' Each denied folder is added, with a trailing comma, and the remaining entries of
            ' this folder are skipped.
            accessDenied &= parent & ","
        End Try
        ' Unless the filter is .*, the whole destination tree is pruned at the end of every call,
        ' nested calls included.
        If DataGridView1.Item(3, rowNum).Value <> ".*" Then delEmpty(dir2, rowNum)
    End Sub
    ''' <summary>
    ''' Treats an explicit list of source entries the way copyDirectory treats one folder's contents
    ''' and passes subfolders to copyDirectory. It has no early exit, no dots label and no final
    ''' pruning. The entries must lie under dir1 for the relative paths to work.
    ''' </summary>
    Public Sub copyIntialDstFiles(ByVal files As String(), ByVal rowNum As Integer)
        Dim dirinfo As New System.IO.DirectoryInfo(dir1)
        backDelParentDir = DataGridView1.Item(8, rowNum).Value & "\" & dirinfo.Name & "[" & DateTime.Now.ToString("ddMMyyyy-HHmmss") & "]"
        backOverParentDir = DataGridView1.Item(9, rowNum).Value & "\" & dirinfo.Name & "[" & DateTime.Now.ToString("ddMMyyyy-HHmmss") & "]"
        Dim progressRoutine As New CopyProgressRoutine(AddressOf CopyProgress)
        Try


            Dim entryInfo As System.IO.FileInfo
            Dim relative As String
            For Each entry As String In files
                entryInfo = New System.IO.FileInfo(entry)
                relative = entry
                relative = relative.Replace(dir1, "")
                If IO.Directory.Exists(entry) Then
                    If DataGridView1.Item(4, rowNum).Value = "Full Mirror" And Not IO.Directory.Exists(dir2 & relative) Then
                        copyDirectory(entry, rowNum)
                    Else
                        IO.Directory.CreateDirectory(dir2 & relative)
                        copyDirectory(entry, rowNum)
                    End If
                Else
                    ' Uses the same one-second newer test, extension filter and overwrite backup
                    ' steps as copyDirectory.
                    If IO.File.Exists(dir2 & relative) Then
                        Dim secondsDiff As TimeSpan = IO.File.GetLastWriteTime(dir1 & relative) - IO.File.GetLastWriteTime(dir2 & relative)
                        If Math.Floor(secondsDiff.TotalSeconds) > 0 Then
                            If (";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False And DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!") Or ((";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") And Not DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!")) Or DataGridView1.Item(3, rowNum).Value = ".*" Then
                                fileName = relative
                                If DataGridView1.Item(9, rowNum).Value <> String.Empty Then
                                    If Not Directory.Exists(backOverParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length)) Then
                                        Directory.CreateDirectory(backOverParentDir)
                                        Directory.CreateDirectory(backOverParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length))
                                    End If
                                    backUpOverwrittenFiles.Add(entry)
                                    File.Move(dir2 & relative, backOverParentDir & "\" & relative)
                                End If
                                Try
                                    If CopyFileEx(entry, dir2 & relative, progressRoutine, 0, Nothing, 4) <> 0 Then
                                        log += "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + relative + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>Overwritten"
                                        syncCount += 1
                                        syncedSize += entryInfo.Length
                                    ElseIf DataGridView1.Item(9, rowNum).Value <> String.Empty Then
                                        File.Move(backOverParentDir & "\" & relative, dir2 & relative)
                                    End If
                                Catch ex As Exception
                                    IO.File.Delete(dir2 & relative)
                                End Try
                            End If
                        End If
                    Else
                        If (";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") = False And DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!") Or ((";" & DataGridView1.Item(3, rowNum).Value.ToString.TrimStart("!"c)).Contains(";" & entryInfo.Extension.Replace(".", "").ToLower + ";") And Not DataGridView1.Item(3, rowNum).Value.ToString.StartsWith("!")) Or DataGridView1.Item(3, rowNum).Value = ".*" Then
                            fileName = relative
                            ' In Full Mirror mode, a listed file absent from the destination is
                            ' removed from the source, as in copyDirectory, instead of being
                            ' copied.
                            If DataGridView1.Item(4, rowNum).Value = "Full Mirror" Then
                                backUpDeletedFiles.Add(entry)
                                If DataGridView1.Item(8, rowNum).Value <> String.Empty Then
                                    If Not Directory.Exists(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length)) Then
                                        Directory.CreateDirectory(backDelParentDir)
                                        Directory.CreateDirectory(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length))
                                    End If
                                    File.Move(entry, backDelParentDir & "\" & relative)
                                Else
                                    IO.File.Delete(entry)
                                End If
                            Else
                                Try
                                    If CopyFileEx(entry, dir2 & relative, progressRoutine, 0, Nothing, 4) <> 0 Then
                                        log += "<tr><td width=30px>" + syncCount.ToString + "<td width=610px>" + relative + "<td width=60px>" + bitRepresentation(entryInfo.Length) + "<td width=60px>New"
                                        syncCount += 1
                                        syncedSize += entryInfo.Length
                                    End If
                                Catch ex As Exception
                                    IO.File.Delete(dir2 & relative)
                                End Try
                            End If
                        End If
                    End If
                    If sizeThread.IsAlive = True Then
                        changeCopiedLabel(bitRepresentation(syncedSize) + " of Unknown")
                    Else
                        changeCopiedLabel(bitRepresentation(syncedSize) + " of " + bitRepresentation(srcSize))
                    End If
                End If
            Next
        Catch ex As UnauthorizedAccessException
            ' files(0) exists here because the exception can only come from inside the loop. The
            ' text before its last backslash is its folder, so C:\Src\a.txt records C:\Src.
            accessDenied &= files(0).Remove(files(0).LastIndexOf("\", files(0).Length)) + ","
        End Try
    End Sub
    ''' <summary>
    ''' Walks the destination under parent and removes each item that has no counterpart at the same
    ''' relative path under dir1. Folders present on both sides are searched, and files present on
    ''' both sides are left alone. Each removal adds a log row numbered by deletedCount.
    ''' </summary>
    Public Sub deleteMirror(ByVal parent As String, ByVal rowNum As Integer)
        Try
            Dim folder As System.IO.DirectoryInfo
            folder = New System.IO.DirectoryInfo(dir2)
            ' Unlike the copy methods, this backup folder is named after dir2's folder, with the
            ' current time appended.
            backDelParentDir = DataGridView1.Item(8, rowNum).Value & "\" & folder.Name & "[" & DateTime.Now.ToString("ddMMyyyy-HHmmss") & "]"
            Dim dirFiles As String() = Directory.GetFileSystemEntries(parent)
            Dim entryInfo As System.IO.FileInfo
            Dim relative As String
            For Each entry As String In dirFiles
                entryInfo = New System.IO.FileInfo(entry)
                relative = entry
                relative = relative.Replace(dir2, "")
                If IO.Directory.Exists(entry) Then
                    If Not IO.Directory.Exists(dir1 & entry.Replace(dir2, "")) Then
                        If DataGridView1.Item(8, rowNum).Value <> String.Empty Then
                            ' FileInfo.Name also returns a folder's last segment. So dir2 D:\Dst
                            ' and entry D:\Dst\x\old give the subfolder \x\, and the whole old
                            ' folder moves to the backup as \x\old.
                            If Not Directory.Exists(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length)) Then
                                Directory.CreateDirectory(backDelParentDir)
                                Directory.CreateDirectory(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length))
                            End If
                            Directory.Move(entry, backDelParentDir & "\" & relative)
                        Else
                            ' Without a column 8 root, the unmatched folder is deleted with
                            ' everything in it.
                            System.IO.Directory.Delete(entry, True)
                        End If
                        ' Deletion rows have only a number and the relative path, with no size
                        ' cell.
                        log += "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + entry.Replace(dir2, "")
                        deletedCount += 1
                    Else
                        deleteMirror(entry, rowNum)
                    End If
                Else
                    If Not IO.File.Exists(dir1 & relative) Then
                        If DataGridView1.Item(8, rowNum).Value <> String.Empty Then
                            If Not Directory.Exists(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length)) Then
                                Directory.CreateDirectory(backDelParentDir)
                                Directory.CreateDirectory(backDelParentDir & "\" & relative.Remove(relative.Length - entryInfo.Name.Length))
                            End If
                            File.Move(entry, backDelParentDir & "\" & relative)
                        Else
                            IO.File.Delete(entry)
                        End If
                        log += "<tr><td width=30px>" + deletedCount.ToString + "<td width=640px>" + entry.Replace(dir2, "")
                        deletedCount += 1
                    End If
                End If
                changefileNameLabel("Cleaning up non-mirrored files/folders" & dots)
                dots += "."
                If (dots.Length > 20) Then dots = "."
            Next
        Catch ex As UnauthorizedAccessException
            ' An unreadable folder is recorded, and the entries after the failing one at this
            ' level are not visited.
            accessDenied &= parent & ","
        End Try
    End Sub
    ''' <summary>
    ''' Deletes each subfolder that is empty (unless the filter is .*), or, in Full Mirror mode,
    ''' whose relative path is missing under dir1 or dir2. Other subfolders are searched
    ''' recursively. Files are never touched.
    ''' </summary>
    Public Sub delEmpty(ByVal parent As String, ByVal rowNum As Integer)
        Dim singleVal As String
        Dim dirFiles As String() = Directory.GetFileSystemEntries(parent)
        For Each singleVal In dirFiles

            If IO.Directory.Exists(singleVal) Then
                ' Both dir1 and dir2 are stripped from the path, so the test works whether parent
                ' lies in the source or the destination. For example, D:\Dst\x becomes \x and is
                ' checked as dir1 & "\x" and dir2 & "\x".
                If (IO.Directory.GetFileSystemEntries(singleVal).Length = 0 And DataGridView1.Item(3, rowNum).Value <> ".*") Or (DataGridView1.Item(4, rowNum).Value = "Full Mirror" And (Not IO.Directory.Exists(dir1 & singleVal.Replace(dir1, "").Replace(dir2, "")) Or Not IO.Directory.Exists(dir2 & singleVal.Replace(dir1, "").Replace(dir2, "")))) Then
                    backUpDeletedFiles.Add(singleVal)
                    ' The whole subfolder is deleted recursively after its path is recorded in
                    ' backUpDeletedFiles. Nothing is moved to a backup here.
                    System.IO.Directory.Delete(singleVal, True)
                Else
                    ' A folder left empty by deleting its children stays until a later call. For
                    ' a\b with b empty, b is removed but a remains.
                    delEmpty(singleVal, rowNum)
                End If
            End If

        Next singleVal

    End Sub

    ''' <summary>
    ''' Removes parent and every folder below it, bottom-up. Empty subfolders are deleted at once,
    ''' and the others are handled by a recursive call that deletes its own folder at the end.
    ''' </summary>
    Public Sub delEmpty(ByVal parent As String)
        Dim singleVal As String
        Dim dirFiles As String() = Directory.GetFileSystemEntries(parent)
        For Each singleVal In dirFiles

            If IO.Directory.Exists(singleVal) Then
                If IO.Directory.GetFileSystemEntries(singleVal).Length = 0 Then
                    IO.Directory.Delete(singleVal)
                Else
                    delEmpty(singleVal)
                End If
            End If


        Next singleVal
        ' Directory.Delete without the recursive flag throws IOException on a folder that still
        ' holds anything. A file anywhere in the tree therefore ends the run with that exception,
        ' and parent is left in place.
        IO.Directory.Delete(parent)
    End Sub


End Class
