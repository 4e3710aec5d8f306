' Saves and restores the sync-pair list and window layout through fmconfig.xml in the per-user
' FileMyster data folder, and handles the form's startup, shutdown, update check, toolbar style
' and progress display. On load, Main_Load creates the folder with a default XML file and log when
' the folder is missing. It then calls readXml for the row count and the *Reg strings, and cuts
' those strings into grid rows. writeXml writes back by child position, so the element order in
' writeOriginalXML is the layout both sides depend on. Three threads are created at load;
' FormClosing may abort them and then calls saveChanges, whose result of 0 cancels the close.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'function that saves  values in xml file
    Private Sub writeXml(ByVal checkFlag As String, ByVal srcText As String, ByVal dstText As String, ByVal lastsync As String, ByVal nextsync As String, ByVal sched As String, ByVal typeText As String, ByVal dirText As String, ByVal backupDelText As String, ByVal backupOverText As String, ByVal sourceUserText As String, ByVal sourcePassText As String, ByVal DestinationUserText As String, ByVal DestinationPassText As String)
        ' Load throws if fmconfig.xml is missing or malformed, and then nothing is written.
        Dim doc As New Xml.XmlDocument()
        doc.Load(path & "\fmconfig.xml")
        Dim root As Xml.XmlNodeList
        Dim subroot As Xml.XmlNode
        ' The path matches only the document element, so the loop body runs once. Its children are
        ' addressed by position: 0 src, 1 dst, 2 lastsync, 3 nextsync, 4 count, 5 schedule, 6
        ' type, 7 direction, 8 winsize, 11 loc, 14 columnswidth, 15 columnvisible, 16 backupdel,
        ' 17 backupover, 22–25 su/sp/du/dp. By default Load drops the whitespace between elements,
        ' so the newlines do not shift these indexes.
        root = doc.SelectNodes("/FileMyster")

        For Each subroot In root
            ' checkFlag is a String compared with a number, so it is converted numerically. "0"
            ' writes the sync data plus the layout, any other number writes only the layout, and
            ' non-numeric text throws.
            If checkFlag = 0 Then 'check where it was write all values or just window and table locations
                'writing directory path of the folders that will be synced
                subroot.ChildNodes.Item(0).InnerText = srcText
                subroot.ChildNodes.Item(1).InnerText = dstText
                subroot.ChildNodes.Item(2).InnerText = lastsync
                subroot.ChildNodes.Item(3).InnerText = nextsync
                ' The current grid row count goes into <count>.
                subroot.ChildNodes.Item(4).InnerText = DataGridView1.RowCount
                subroot.ChildNodes.Item(5).InnerText = sched
                subroot.ChildNodes.Item(6).InnerText = typeText
                subroot.ChildNodes.Item(7).InnerText = dirText
                ' The indexes skip 8–15 because those hold the layout values written below the If,
                ' and skip 9, 10, 12 and 13, which this method never touches.
                subroot.ChildNodes.Item(16).InnerText = backupDelText
                subroot.ChildNodes.Item(17).InnerText = backupOverText
                ' The credentials are stored exactly as passed in, as element text.
                subroot.ChildNodes.Item(22).InnerText = sourceUserText
                subroot.ChildNodes.Item(23).InnerText = sourcePassText
                subroot.ChildNodes.Item(24).InnerText = DestinationUserText
                subroot.ChildNodes.Item(25).InnerText = DestinationPassText
            End If
            'writing display size of the window 
            subroot.ChildNodes.Item(8).InnerText = winWidth & "," & winHeight
            'writing screen location of the window
            subroot.ChildNodes.Item(11).InnerText = xLoc & "," & yLoc
            'writing column width of datagrid
            subroot.ChildNodes.Item(14).InnerText = DataGridView1.Columns.Item(0).Width.ToString & "," & _
            DataGridView1.Columns.Item(1).Width.ToString & "," & _
            DataGridView1.Columns.Item(2).Width.ToString & "," & _
            DataGridView1.Columns.Item(3).Width.ToString & "," & _
            DataGridView1.Columns.Item(4).Width.ToString & "," & _
            DataGridView1.Columns.Item(5).Width.ToString & "," & _
            DataGridView1.Columns.Item(6).Width.ToString & "," & _
            DataGridView1.Columns.Item(7).Width.ToString & "," & _
            DataGridView1.Columns.Item(8).Width.ToString & "," & _
            DataGridView1.Columns.Item(9).Width.ToString & "," & _
            DataGridView1.Columns.Item(10).Width.ToString
            'writing wether column is visible or not
            subroot.ChildNodes.Item(15).InnerText = DataGridView1.Columns.Item(0).Visible.ToString & "," & _
            DataGridView1.Columns.Item(1).Visible.ToString & "," & _
            DataGridView1.Columns.Item(2).Visible.ToString & "," & _
            DataGridView1.Columns.Item(3).Visible.ToString & "," & _
            DataGridView1.Columns.Item(4).Visible.ToString & "," & _
            DataGridView1.Columns.Item(5).Visible.ToString & "," & _
            DataGridView1.Columns.Item(6).Visible.ToString & "," & _
            DataGridView1.Columns.Item(7).Visible.ToString & "," & _
            DataGridView1.Columns.Item(8).Visible.ToString & "," & _
            DataGridView1.Columns.Item(9).Visible.ToString
            ' Widths are joined for columns 0–10 and visibility flags for columns 0–9, matching
            ' the lengths of the default lists in writeOriginalXML. The save happens inside the
            ' loop, which runs once.
            doc.Save(path & "\fmconfig.xml")
        Next
    End Sub

    'function that write original content of xml file if it does not exist
    Private Sub writeOriginalXML()
        ' The StreamWriter creates or truncates the file and writes UTF-8, matching the declared
        ' encoding.
        Dim sw As New System.IO.StreamWriter(path & "\fmconfig.xml")
        ' The element order here fixes the child indexes that writeXml uses. Changing or inserting
        ' an element means shifting every index after it. dateformat and timeformat are copied
        ' from the current user's regional short-date and time-format registry values. If that key
        ' is absent, OpenSubKey returns Nothing and the GetValue call throws.
        sw.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<FileMyster>" & vbCrLf & "<src></src>" & vbCrLf & _
        "<dst></dst>" & vbCrLf & "<lastsync></lastsync>" & vbCrLf & "<nextsync></nextsync>" & vbCrLf & "<count>0</count>" & vbCrLf & _
        "<schedule></schedule>" & vbCrLf & "<type></type>" & vbCrLf & "<direction></direction>" & vbCrLf & "<winsize>860,614</winsize>" & vbCrLf & _
        "<grids>0</grids>" & vbCrLf & "<tablebg>-1,-657931</tablebg>" & vbCrLf & "<loc>100,50</loc>" & vbCrLf & "<tablefore>-9868951,-9868951</tablefore>" & _
        "<trayicon>0</trayicon><columnswidth>30,157,157,80,53,145,80,115,130,130,22</columnswidth><columnvisible>True,True,True,True,True,True,True,True,False,False</columnvisible><backupdel></backupdel><backupover></backupover>" & vbCrLf & _
        "<dateformat>" & Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\International\", True).GetValue("sShortDate") & "</dateformat>" & _
        "<timeformat>" & Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\International\", True).GetValue("sTimeFormat") & "</timeformat>" & _
        "<updatecheck>0</updatecheck>" & _
        "<toolbarstyle>0</toolbarstyle>" & _
        "<su></su><sp></sp><du></du><dp></dp></FileMyster>")
        ' Close flushes the buffered text to disk.
        sw.Close()
        sw.Dispose()
    End Sub

    'function that write original log file if it doesn't exist
    Private Sub writeOriginalLog()
        ' The path uses "/" where writeXml uses "\"; Windows accepts both separators.
        Dim sw As New System.IO.StreamWriter(path & "/log.html")
        ' The HTML header is kept in the shared log field as well as being written to the file.
        log = " <!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd"">" & _
        "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>FileMyster Log</title>" & _
        "<style type=""text/css""> p{font-size: 8pt} table{ font-size:8pt; border-spacing: 1px; border: 1px solid black;}" & _
        "td{ padding:5px; border:1px solid black;}</style></head>"
        sw.Write(log)
        sw.Close()
    End Sub

    'function that select all rows
    Private Sub selectAll()
        Dim i As Integer
        ' With zero rows the loop body never runs, so SelectAll is not called.
        For i = 0 To DataGridView1.RowCount - 1
            DataGridView1.SelectAll()
        Next
    End Sub

    'function that deselect all rows
    Private Sub deselectAll()
        Dim i As Integer
        ' With zero rows the body never runs, so the selection is left as it is.
        For i = 0 To DataGridView1.RowCount - 1
            DataGridView1.ClearSelection()
        Next
    End Sub

    'function that check for update on startup
    Private Sub checkForUpdate(ByVal startupFlag As Integer)
        ' The button is set to state "1" before contacting the server. It is set back to "0" when
        ' the program is up to date or the request fails, but not when a newer version is found.
        showUpdateBtn("1")
        Dim versionReport As String
        ' open xml file
        Dim xmlText As Xml.XmlTextReader = Nothing
        Dim XMLMajorVersion As Integer = 0
        Dim XMLMinorVersion As Integer = 0
        Dim XMLRevisionVersion As Integer = 0
        Try
            xmlText = New Xml.XmlTextReader("http://updates.example/filemysterpad.xml")
            xmlText.ReadToFollowing("Program_Version")
            versionReport = xmlText.ReadString
            ' Worked example: "2.3.15" gives major "2", which converts implicitly to 2, and leaves
            ' "3.15". The next step gives minor 3 and leaves "15", which becomes revision 15. A
            ' string with fewer than two dots makes IndexOf return -1, so Substring throws and the
            ' Catch handles it.
            XMLMajorVersion = versionReport.Substring(0, (versionReport.IndexOf(".")))
            versionReport = versionReport.Substring(versionReport.IndexOf(".") + 1)
            XMLMinorVersion = versionReport.Substring(0, (versionReport.IndexOf(".")))
            versionReport = versionReport.Substring(versionReport.IndexOf(".") + 1)
            XMLRevisionVersion = versionReport

            xmlText.Close()
            ' check if new version is out
            If XMLMajorVersion > My.Application.Info.Version.Major Or XMLMajorVersion = My.Application.Info.Version.Major And _
            XMLMinorVersion > My.Application.Info.Version.Minor Or XMLMajorVersion = My.Application.Info.Version.Major And _
            XMLMinorVersion = My.Application.Info.Version.Minor And XMLRevisionVersion > My.Application.Info.Version.Build Then
                ' And binds tighter than Or, so the test reads: greater major; or same major and
                ' greater minor; or same major and minor and greater revision, checked against the
                ' running assembly's Build. Example: running 2.3.14 against 2.3.15 makes only the
                ' third clause true.
                showAvailableUpdate("New version " & XMLMajorVersion & "." & XMLMinorVersion & "." & XMLRevisionVersion & " is available")
            Else
                showUpdateBtn("0")
                ' startupFlag 0 means a user-requested check, so the result is shown. Main_Load
                ' passes 1, which keeps the check silent.
                If startupFlag = 0 Then MsgBox("FileMyster is up to date")
            End If
        Catch ex As Exception
            ' Any failure lands here, whether network, parsing or conversion. The reader is closed
            ' only if its constructor succeeded.
            If xmlText IsNot Nothing Then xmlText.Close()
            showUpdateBtn("0")
            If startupFlag = 0 Then MsgBox("Could not contact update server (" & ex.Message & ")")
        End Try
    End Sub

    'function that sets the toolbar style
    Public Sub setToolbarStyle(ByVal tbstyle As Integer)
        ' 0 shows image and text, 1 shows image only, and any other value shows text only. The
        ' default <toolbarstyle> in writeOriginalXML is 0.
        If tbstyle = 0 Then
            addToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            RemoveToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            syncToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            previewStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            stopToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            logToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            exportToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            clearToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        ElseIf tbstyle = 1 Then
            addToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            RemoveToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            syncToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            previewStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            stopToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            logToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            exportToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            clearToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        Else
            addToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            RemoveToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            syncToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            previewStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            stopToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            logToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            exportToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
            clearToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        End If

    End Sub

    'handles form loading event
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'open mutex
        Dim mut As System.Threading.Mutex = New Threading.Mutex(False, "filemysterMutex")
        'create a thread
        syThread = New Threading.Thread(AddressOf syncThread)
        ' The threads are only constructed here. FormClosing and Timer1 read IsAlive on them,
        ' which returns False for a thread that was never started, so these objects must exist
        ' from load onward.
        sizeThread = New Threading.Thread(AddressOf calcSize)
        updateThread = New Threading.Thread(AddressOf checkForUpdate)
        Dim files As Integer
        ' path is the shared folder used by writeXml, writeOriginalXML and writeOriginalLog.
        path = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\FileMyster"
        ' Seeding happens only when the whole folder is missing. If the folder exists but
        ' fmconfig.xml is gone, nothing here recreates it.
        If Not System.IO.Directory.Exists(path) Then 'check if folder doesn't already exist, if it doesn't, create it
            System.IO.Directory.CreateDirectory(path)
            writeOriginalLog()
            writeOriginalXML()
            'add path to the list of folders in which to check for license files
            Dim confPath As String = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\filemyster", True).GetValue("confPaths") & path & "|"
            ' This appends the folder and a trailing "|" to confPaths under
            ' HKLM\SOFTWARE\filemyster. If that key is absent, OpenSubKey returns Nothing and the
            ' call throws.
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\filemyster", True).SetValue("confPaths", confPath)
        End If

        'read xml to get the number of folders to sync
        files = readXml()
        If updateChecked = 1 Then
            ' Passing 1 keeps "up to date" and connection errors silent at startup.
            updateThread.Start(1)
        End If
        'variables used to save read data from the registry
        Dim srcString As String = srcReg
        ' These are local copies that the loop consumes, so the source fields are left unchanged.
        ' lastsyncInc and nextsyncInc are used directly and are shortened in place.
        Dim dstString As String = dstReg
        Dim schString As String = schReg
        Dim typestring As String = typeReg
        Dim dirString As String = dirReg
        Dim backDeleteString As String = backupDelReg
        Dim backOverwriteString As String = backupOverReg
        Dim sourceUserString As String = sourceUserReg
        Dim sourcePassString As String = sourcePassReg
        Dim destinationUserString As String = destinationUserReg
        Dim destinationPassString As String = destinationPassReg

        'filling datagrid with data that was read from registry and stored in the variables above
        If files > 0 Then
            Dim j As Integer
            For j = 0 To files - 1
                ' Each string holds entries such as "<1>C:\a|<2>D:\b|". Earlier entries have
                ' already been removed, so the current one starts at 0, and the length
                ' IndexOf("|") takes it without the bar. Here that is "<1>C:\a", length 7.
                ' Removing through ">" leaves "C:\a", and the next line cuts the string to
                ' "<2>D:\b|". An empty entry "<1>|" yields "". A missing "<n" gives -1 and throws.
                Dim srcText As String = srcString.Substring(srcString.IndexOf("<" & (j + 1).ToString), srcString.IndexOf("|"))
                srcText = srcText.Remove(0, srcText.IndexOf(">") + 1)
                srcString = srcString.Remove(0, srcString.IndexOf("|") + 1)

                Dim dstText As String = dstString.Substring(dstString.IndexOf("<" & (j + 1).ToString), dstString.IndexOf("|"))
                dstText = dstText.Remove(0, dstText.IndexOf(">") + 1)
                dstString = dstString.Remove(0, dstString.IndexOf("|") + 1)

                Dim typeText As String = typestring.Substring(typestring.IndexOf("<" & (j + 1).ToString), typestring.IndexOf("|"))
                typeText = typeText.Remove(0, typeText.IndexOf(">") + 1)
                typestring = typestring.Remove(0, typestring.IndexOf("|") + 1)

                Dim dirText As String = dirString.Substring(dirString.IndexOf("<" & (j + 1).ToString), dirString.IndexOf("|"))
                dirText = dirText.Remove(0, dirText.IndexOf(">") + 1)
                dirString = dirString.Remove(0, dirString.IndexOf("|") + 1)

                ' Unlike the others, this cuts the field lastsyncInc itself, so after the loop it
                ' holds only whatever followed the last consumed entry.
                Dim lastsyncText As String = lastsyncInc.Substring(lastsyncInc.IndexOf("<" & (j + 1).ToString), lastsyncInc.IndexOf("|"))
                lastsyncText = lastsyncText.Remove(0, lastsyncText.IndexOf(">") + 1)
                lastsyncInc = lastsyncInc.Remove(0, lastsyncInc.IndexOf("|") + 1)

                Dim schText As String = schString.Substring(schString.IndexOf("<" & (j + 1).ToString), schString.IndexOf("|"))
                schText = schText.Remove(0, schText.IndexOf(">") + 1)
                schString = schString.Remove(0, schString.IndexOf("|") + 1)

                Dim nextsyncText As String = nextsyncInc.Substring(nextsyncInc.IndexOf("<" & (j + 1).ToString), nextsyncInc.IndexOf("|"))
                nextsyncText = nextsyncText.Remove(0, nextsyncText.IndexOf(">") + 1)
                nextsyncInc = nextsyncInc.Remove(0, nextsyncInc.IndexOf("|") + 1)

                ' Every field follows the same pattern, so each string must contain at least files
                ' entries in order; a shorter string throws partway through and leaves the earlier
                ' rows added.
                Dim backDeleteText As String = backDeleteString.Substring(backDeleteString.IndexOf("<" & (j + 1).ToString), backDeleteString.IndexOf("|"))
                backDeleteText = backDeleteText.Remove(0, backDeleteText.IndexOf(">") + 1)
                backDeleteString = backDeleteString.Remove(0, backDeleteString.IndexOf("|") + 1)

                Dim backOverwriteText As String = backOverwriteString.Substring(backOverwriteString.IndexOf("<" & (j + 1).ToString), backOverwriteString.IndexOf("|"))
                backOverwriteText = backOverwriteText.Remove(0, backOverwriteText.IndexOf(">") + 1)
                backOverwriteString = backOverwriteString.Remove(0, backOverwriteString.IndexOf("|") + 1)


                Dim sourceUserText As String = sourceUserString.Substring(sourceUserString.IndexOf("<" & (j + 1).ToString), sourceUserString.IndexOf("|"))
                sourceUserText = sourceUserText.Remove(0, sourceUserText.IndexOf(">") + 1)
                sourceUserString = sourceUserString.Remove(0, sourceUserString.IndexOf("|") + 1)

                Dim sourcePassText As String = sourcePassString.Substring(sourcePassString.IndexOf("<" & (j + 1).ToString), sourcePassString.IndexOf("|"))
                sourcePassText = sourcePassText.Remove(0, sourcePassText.IndexOf(">") + 1)
                sourcePassString = sourcePassString.Remove(0, sourcePassString.IndexOf("|") + 1)

                Dim destinationUserText As String = destinationUserString.Substring(destinationUserString.IndexOf("<" & (j + 1).ToString), destinationUserString.IndexOf("|"))
                destinationUserText = destinationUserText.Remove(0, destinationUserText.IndexOf(">") + 1)
                destinationUserString = destinationUserString.Remove(0, destinationUserString.IndexOf("|") + 1)

                Dim destinationPassText As String = destinationPassString.Substring(destinationPassString.IndexOf("<" & (j + 1).ToString), destinationPassString.IndexOf("|"))
                destinationPassText = destinationPassText.Remove(0, destinationPassText.IndexOf(">") + 1)
                destinationPassString = destinationPassString.Remove(0, destinationPassString.IndexOf("|") + 1)

                ' The grid column order differs from the XML order: row number, src, dst, type,
                ' direction, lastsync, schedule, nextsync, backupdel, backupover, an image column,
                ' then the four credential values.
                DataGridView1.Rows.Add((j + 1).ToString, srcText, dstText, typeText, dirText, lastsyncText, schText, _
                nextsyncText, backDeleteText, backOverwriteText, My.Resources.empty, sourceUserText, sourcePassText, destinationUserText, destinationPassText)

            Next
        End If
        'remove selection from the grid
        DataGridView1.ClearSelection()
        'check if program entered unregistered status
        If Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\filemyster", True).GetValue("status") = "1" Then
            ' A registry status of "1" puts the form in locked mode: the lock icon is shown, the
            ' grid and most toolbar buttons are disabled, and setMenuItems is called.
            lockPic.Visible = True
            lockLabel.Visible = True
            setMenuItems()
            StopSyncToolStripMenuItem.Enabled = False
            DataGridView1.Enabled = False
            addToolStripButton.Enabled = False
            RemoveToolStripButton.Enabled = False
            syncToolStripButton.Enabled = False
            logToolStripButton.Enabled = False
            exportToolStripButton.Enabled = False
            clearToolStripButton.Enabled = False
            DataGridView1.BackgroundColor = Color.Gainsboro
        End If
    End Sub

    'handles form closing event
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only while the sync thread runs. Answering No cancels the close and
        ' skips everything below, including saving.
        If syThread.IsAlive Then
            'display that process is still running
            Dim r As MsgBoxResult
            r = MsgBox("Files are still syncing, are you sure you want to quit?", MsgBoxStyle.YesNo, "Quit")
            If r = MsgBoxResult.No Then
                e.Cancel = True
            Else
                If sizeThread.IsAlive Then
                    ' Thread.Abort raises ThreadAbortException in the target thread. The size
                    ' thread is checked first, then the sync thread.
                    sizeThread.Abort()
                End If
                If syThread.IsAlive Then
                    syThread.Abort()
                End If
            End If
        End If

        'terminiate update thread
        If updateThread.IsAlive Then
            ' The update thread is aborted whenever it is still running, even if saveChanges later
            ' cancels the close.
            updateThread.Abort()
        End If
        ' When xmlError is 1, saving is skipped. Otherwise a result of 0 from saveChanges(1) keeps
        ' the form open.
        If xmlError <> 1 Then
            Dim ch As Integer
            ch = saveChanges(1)
            If ch = 0 Then
                e.Cancel = True
                Return
            End If
        End If

    End Sub

    'to handle cell double click event
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex is passed through unchanged, including -1 when the header row is
        ' double-clicked.
        changeCellVal(e.RowIndex)
    End Sub

    'handles clicking stop button under form
    Private Sub stopToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stopToolStripButton.Click, StopSyncToolStripMenuItem.Click
        ' The toolbar button and the menu item share this handler.
        stopSync()
    End Sub

    ''' <summary>
    ''' Timer1 is a System.Timers timer, and any exception in the body is swallowed by the empty
    ''' Catch.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        ' Progress is updated only while the size thread is not running, whether it has finished
        ' or was never started.
        If sizeThread.IsAlive = False Then
            Try
                ' Requiring srcSize to be nonzero avoids a Double division by zero. That would
                ' give Infinity, and Convert.ToInt32 would throw on it.
                If syncedSize <> 0 And srcSize <> 0 Then
                    ' Example: syncedSize 250 and srcSize 1000 give 0.25 × 100 = 25. If syncedSize
                    ' exceeds srcSize, the value goes above 100, the ProgressBar throws, and the
                    ' Catch leaves the display unchanged.
                    totalProgress.Value = Convert.ToInt32((syncedSize / srcSize) * 100)
                    Me.Text = "FileMyster - " & totalProgress.Value.ToString & "%"
                    NotifyIcon1.Text = "FileMyster - " & totalProgress.Value.ToString & "%"
                End If
            Catch ex As Exception
                'do nothing
            End Try
        End If

    End Sub

End Class
