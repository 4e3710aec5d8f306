Imports System.IO
Imports System.Threading

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'runs the action on the window's thread, waiting for it when called from another thread
    Private Sub onUi(ByVal action As MethodInvoker)
        If InvokeRequired Then Invoke(action) Else action()
    End Sub

    Sub changeStatusLabel(ByVal text As String)
        onUi(Sub() statusLabel.Text = text)
    End Sub

    Sub changefileNameLabel(ByVal text As String)
        onUi(Sub() fileNameLabel.Text = text)
    End Sub

    Sub changeCopiedLabel(ByVal text As String)
        onUi(Sub() copiedLabel.Text = text)
    End Sub

    Sub changeWindowTitle(ByVal text As String)
        onUi(Sub() Me.Text = text)
    End Sub

    Sub changeNotifyIconText(ByVal text As String)
        onUi(Sub() NotifyIcon1.Text = text)
    End Sub

    'status images of column 10
    Sub loadingImage(ByVal i As Integer)
        ' i is a grid row index. An index at or past RowCount throws inside the UI call, and
        ' Invoke passes that exception back to the worker that asked for the image.
        onUi(Sub() DataGridView1(10, i).Value = My.Resources.syncing)
    End Sub

    Sub completedImage(ByVal i As Integer)
        onUi(Sub() DataGridView1(10, i).Value = My.Resources.tick)
    End Sub

    Sub errorImage(ByVal i As Integer)
        onUi(Sub() DataGridView1(10, i).Value = My.Resources.Fail)
    End Sub

    Sub hideImage(ByVal i As Integer)
        onUi(Sub() DataGridView1(10, i).Value = My.Resources.empty)
    End Sub

    'the following undo what starting a sync did
    Sub progressHide()
        onUi(Sub()
                 ' Only visibility is undone here. totalProgress keeps its last value until
                 ' startSync sets it back to 0 on the next run.
                 totalProgress.Visible = False
                 fileNameLabel.Visible = False
                 copiedLabel.Visible = False
             End Sub)
    End Sub

    Sub toolStripEnable()
        ' With True, the four buttons are enabled again and the stop button is hidden, undoing the
        ' enableToolStrip(False) call in startSync.
        onUi(Sub() enableToolStrip(True))
    End Sub

    Sub resetMenuItems()
        onUi(Sub() enableSlotMenuItems(True))
    End Sub

    Sub dataGridEnable()
        onUi(Sub() DataGridView1.Enabled = True)
    End Sub

    'menu state during a sync: slot changing items and Sync off, Stop Sync on
    Sub setMenuItems()
        ' Unlike the other helpers, this calls enableSlotMenuItems directly rather than through
        ' onUi, so it must run on the UI thread, as it does from startSync.
        enableSlotMenuItems(False)
    End Sub

    Private Sub enableSlotMenuItems(ByVal enabled As Boolean)
        ' The seven items in the array all get the same state. A new menu item that can change
        ' slots or start a sync has to be added here to be locked during a run.
        For Each item As ToolStripItem In New ToolStripItem() {NewItemToolStripMenuItem, RemoveItemToolStripMenuItem, ImportSlotsToolStripMenuItem, SyncToolStripMenuItem, EditSlotRightClickMenuItem, addRightClickItem, removeRightClickItem}
            item.Enabled = enabled
        Next
        ' Stop Sync always gets the opposite of the others, so exactly one of Sync and Stop Sync
        ' is usable at a time.
        StopSyncToolStripMenuItem.Enabled = Not enabled
    End Sub

    Private Sub enableToolStrip(ByVal enabled As Boolean)
        For Each item As ToolStripItem In New ToolStripItem() {addToolStripButton, RemoveToolStripButton, syncToolStripButton, clearToolStripButton}
            item.Enabled = enabled
        Next
        ' The stop button is hidden rather than disabled, so it only shows while the other four
        ' buttons are off.
        stopToolStripButton.Visible = Not enabled
    End Sub

    '"1" shows the update button while checking, "0" hides it
    Sub showUpdateBtn(ByVal flag As String)
        ' The flag is compared as text. Any value other than "1" hides the button, not just "0".
        onUi(Sub() updateBtn.Visible = (flag = "1"))
    End Sub

    Sub showAvailableUpdate(ByVal text As String)
        onUi(Sub()
                 updateBtn.Text = text
                 updateBtn.ToolTipText = text
                 updateBtn.Visible = True
             End Sub)
    End Sub

    'first non-digit character: the separator encryptPassword writes after each number
    Private Function getNextCharIndex(ByVal text As String) As String
        For Each character As Char In text
            ' Returns the character itself, as a one-character string. For example "12;34" gives
            ' ";". Text made only of digits, or empty text, falls through to the empty return.
            If Not Char.IsDigit(character) Then Return character
        Next
        Return ""
    End Function

    'size thread: bytes under the source folder of every selected row
    Private Sub calcSize()
        ' Both totals are cleared first, so running the sizing again does not add to the previous
        ' run's figures.
        srcSize = 0
        sizeArray.Clear()
        For j As Integer = 0 To DataGridView1.RowCount - 1
            Dim size As Double = 0
            ' Column 1 is the source folder. Unselected rows and missing folders still get an
            ' entry, valued 0, so each row's index in sizeArray matches its grid row.
            ' copyDirectory relies on this when it reads sizeArray.Item(rowNum).
            If DataGridView1.Rows(j).Selected AndAlso Directory.Exists(DataGridView1(1, j).Value) Then size = folderSize(New DirectoryInfo(DataGridView1(1, j).Value))
            ' Sizes are stored as text and parsed back with Double.Parse by copyDirectory.
            ' copyDirectory only does this after checking that sizeThread has ended, when the list
            ' is complete.
            sizeArray.Add(size.ToString)
            ' srcSize is the sum over selected rows only. For example, two selected rows of 100
            ' and 250 bytes give 350. The copy walk compares this against syncedSize to decide
            ' when it can stop.
            srcSize += size
        Next
    End Sub

    'bytes under a folder, leaving out a folder it may not read, as the copy walk does
    Private Function folderSize(ByVal folder As DirectoryInfo) As Double
        Dim size As Double = 0
        ' Each folder has its own Try. A denied subfolder is caught inside its own recursive call
        ' and adds whatever it counted before the throw, and its sibling folders are still
        ' counted. Only UnauthorizedAccessException is caught.
        Try
            For Each file As FileInfo In folder.GetFiles()
                size += file.Length
            Next
            For Each subFolder As DirectoryInfo In folder.GetDirectories()
                size += folderSize(subFolder)
            Next
        Catch ex As UnauthorizedAccessException
        End Try
        Return size
    End Function

    Private Sub startSync(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles syncToolStripButton.Click, SyncToolStripMenuItem.Click
        setMenuItems()
        enableToolStrip(False)
        ' The grid is disabled before the threads start, so rows cannot be selected, edited or
        ' removed while calcSize and the copy walk read them by index.
        DataGridView1.Enabled = False
        totalProgress.Value = 0
        totalProgress.Visible = True
        fileNameLabel.Visible = True
        copiedLabel.Visible = True
        statusLabel.Text = "Syncing"
        ' sizeThread is created and started before syThread, so it is never Nothing when the sync
        ' side tests sizeThread.IsAlive. Both threads run at once, which is why the copied label
        ' shows "of Unknown" until sizing ends.
        sizeThread = New Thread(AddressOf calcSize)
        sizeThread.Start()
        syThread = New Thread(AddressOf syncThread)
        syThread.Start()
    End Sub

    Private Sub stopSync()
        ' Each IsAlive test lets Stop work when one or both threads have already finished.
        If sizeThread.IsAlive Then sizeThread.Abort()
        If syThread.IsAlive Then syThread.Abort()
        progressHide()
        toolStripEnable()
        resetMenuItems()
        dataGridEnable()
        Timer1.Enabled = False
        ' Me.Text and NotifyIcon1.Text are set directly rather than through onUi, so this method
        ' has to be called on the UI thread.
        Me.Text = "FileMyster"
        NotifyIcon1.Text = "FileMyster"
        statusLabel.Text = "Sync Stopped"
    End Sub

    'reads fmconfig.xml, by the element order writeOriginalXML gives, and returns the slot count
    Private Function readXml() As Integer
        Try
            Dim doc As New Xml.XmlDocument()
            ' The file is read from the folder held in path. Any failure, including a missing file
            ' or too few elements, lands in the Catch below.
            doc.Load(path & "\fmconfig.xml")
            Dim nodes As Xml.XmlNodeList = doc.DocumentElement.ChildNodes
            srcReg = nodes(0).InnerText
            dstReg = nodes(1).InnerText
            lastsyncInc = nodes(2).InnerText
            nextsyncInc = nodes(3).InnerText
            schReg = nodes(5).InnerText
            typeReg = nodes(6).InnerText
            dirReg = nodes(7).InnerText
            ' Element 8 holds "width,height" and element 11 holds "x,y". Each is split on the
            ' comma into its two parts.
            winWidth = nodes(8).InnerText.Split(",")(0)
            winHeight = nodes(8).InnerText.Split(",")(1)
            xLoc = nodes(11).InnerText.Split(",")(0)
            yLoc = nodes(11).InnerText.Split(",")(1)
            trayChecked = nodes(13).InnerText
            Dim widths() As String = nodes(14).InnerText.Split(",")
            Dim visible() As String = nodes(15).InnerText.Split(",")
            backupDelReg = nodes(16).InnerText
            backupOverReg = nodes(17).InnerText
            dateFormat = nodes(18).InnerText
            timeFormat = nodes(19).InnerText
            updateChecked = nodes(20).InnerText
            toolbarStyle = nodes(21).InnerText
            sourceUserReg = nodes(22).InnerText
            sourcePassReg = nodes(23).InnerText
            destinationUserReg = nodes(24).InnerText
            destinationPassReg = nodes(25).InnerText
            ' Element 4 is the slot count. Text that is not a number throws on this conversion and
            ' sends the whole read to the Catch.
            Dim count As Integer = nodes(4).InnerText

            ' Manual start position is needed for the bounds set next to be kept when the form is
            ' first shown.
            Me.StartPosition = FormStartPosition.Manual
            Me.SetBounds(xLoc, yLoc, winWidth, winHeight)
            For i As Integer = 0 To widths.Length - 1
                ' Widths are applied by position from column 0. A list longer than the column
                ' count throws and marks the file as corrupt.
                DataGridView1.Columns(i).Width = widths(i)
            Next
            For i As Integer = 0 To visible.Length - 1
                DataGridView1.Columns(i).Visible = visible(i)
                ' The header menu items are in column order, the same order toggleColumn relies
                ' on. Each "True"/"False" entry sets both the column and its check mark.
                CType(headerRightClick.Items(i), ToolStripMenuItem).Checked = visible(i)
            Next
            setToolbarStyle(toolbarStyle)
            NotifyIcon1.Visible = (trayChecked = 1)
            Return count
        Catch ex As Exception
            ' xmlError = 1 stops saveChanges and exportSlots from writing later. Values read
            ' before the failing element stay in effect.
            xmlError = 1
            MsgBox("The settings file " & path & "\fmconfig.xml is corrupt and will not be saved (" & ex.Message & ")", MsgBoxStyle.Critical, "FileMyster")
            Return 0
        End Try
    End Function

    'the <n>value| fields of the grid, in writeXml's argument order
    Private Function slotFields() As String()
        ' This maps grid columns to writeXml arguments. Column 0, the id, and column 10, the
        ' status image, are not saved. slotElements and the import list in importSlots must stay
        ' in step with this order.
        Dim columns() As Integer = {1, 2, 5, 7, 6, 3, 4, 8, 9, 11, 12, 13, 14}
        Dim fields(columns.Length - 1) As String
        For k As Integer = 0 To columns.Length - 1
            For j As Integer = 0 To DataGridView1.RowCount - 1
                ' Each field holds one entry per row, with a trailing "|". For example, sources
                ' C:\A and C:\B give "<1>C:\A|<2>C:\B|".
                fields(k) &= "<" & (j + 1) & ">" & DataGridView1(columns(k), j).Value & "|"
            Next
        Next
        Return fields
    End Function

    'a corrupt settings file (xmlError) is left as it is; flag 1 (closing) asks: Yes saves all,
    'No saves the layout only, Cancel returns 0
    Private Function saveChanges(ByVal flag As Integer) As Integer
        If xmlError = 1 Then Return 1
        Dim answer As MsgBoxResult = MsgBoxResult.Yes
        If flag = 1 Then
            answer = MsgBox("Do you want to save the changes to your slots?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "FileMyster")
            If answer = MsgBoxResult.Cancel Then Return 0
        End If
        ' When the window is minimized or maximized, RestoreBounds is used, so the saved size and
        ' position are those of the normal window.
        Dim bounds As Rectangle = If(WindowState = FormWindowState.Normal, Me.Bounds, RestoreBounds)
        winWidth = bounds.Width
        winHeight = bounds.Height
        xLoc = bounds.X
        yLoc = bounds.Y
        Dim f() As String = slotFields()
        ' The Save Changes menu passes flag 0, which leaves answer at Yes and writes with 0. Only
        ' a No from the closing prompt writes with 1.
        writeXml(If(answer = MsgBoxResult.Yes, 0, 1), f(0), f(1), f(2), f(3), f(4), f(5), f(6), f(7), f(8), f(9), f(10), f(11), f(12))
        Return 1
    End Function

    'opens slotDialog in edit mode, filled from the row
    Private Sub changeCellVal(ByVal rowIndex As Integer)
        If rowIndex < 0 Then Return
        Dim cells As DataGridViewCellCollection = DataGridView1.Rows(rowIndex).Cells
        With slotDialog
            ' Mode 1 together with row tells slotDialog to update this row, while addSlot uses
            ' mode 0 for a new one.
            .mode = 1
            .row = rowIndex
            .srcTextBox.Text = cells(1).Value
            .dstTextBox.Text = cells(2).Value
            Dim types As String = cells(3).Value
            ' These are the same three file-type forms that copyDirectory tests: ".*" for all
            ' types, a leading "!" for an exclusion list, and anything else for an inclusion list.
            ' The "!" is stripped before the list is shown.
            If types = ".*" Then
                .allRadioButton.Checked = True
            ElseIf types.StartsWith("!") Then
                .excRadioButton.Checked = True
                .excFileTypeTextbox.Text = types.Substring(1)
            Else
                .incRadioButton.Checked = True
                .incFileTypeTextbox.Text = types
            End If
            For Each direction As RadioButton In New RadioButton() {.oneWayRadioButton, .twoWayRadioButton, .halfMirrorRadioButton, .fullMirrorRadioButton}
                ' A radio button is checked only when its Text exactly equals the column 4 value.
                ' A value matching none leaves all four unchecked.
                direction.Checked = (direction.Text = cells(4).Value)
            Next
            Dim schedule As String = cells(6).Value
            .schCheck.Checked = (schedule <> "Off")
            ' "Every" schedules are split on spaces. For example, "Every 2 Hours" gives 2 for the
            ' text box and "Hours" for the combo.
            If schedule.StartsWith("Every ") Then
                .userDefinedRadioBtn.Checked = True
                .syncFreqTextBox.Text = schedule.Split(" ")(1)
                .syncFreqCombo.SelectedItem = schedule.Split(" ")(2)
            ElseIf schedule <> "Off" Then
                .scheduleRadioBtn.Checked = True
                ' Other schedules are read by position: characters 0–1 give the hour, 3–4 the
                ' minute, and the rest from index 7 the frequency.
                .hourCombo.SelectedItem = schedule.Substring(0, 2)
                .minCombo.SelectedItem = schedule.Substring(3, 2)
                .freqCombo.SelectedItem = schedule.Substring(7)
            End If
            ' Each backup check box is on only when its folder column is not empty.
            .deletedChkBox.Checked = (cells(8).Value <> "")
            .deletedTextBox.Text = cells(8).Value
            .overwrittenChkBox.Checked = (cells(9).Value <> "")
            .overwrittenTextBox.Text = cells(9).Value
            ' User authentication counts as chosen when a username is stored for that side.
            .srcUserAuthRadioBtn.Checked = (cells(11).Value <> "")
            .srcAuthUsername.Text = cells(11).Value
            .srcAuthPassword.Text = cells(12).Value
            .dstUserAuthRadioBtn.Checked = (cells(13).Value <> "")
            .dstAuthUsername.Text = cells(13).Value
            .dstAuthPassword.Text = cells(14).Value
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub addSlot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addToolStripButton.Click, NewItemToolStripMenuItem.Click, addRightClickItem.Click
        slotDialog.mode = 0
        slotDialog.ShowDialog(Me)
    End Sub

    Private Sub editSlot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSlotRightClickMenuItem.Click
        ' CurrentRow is Nothing when the grid has no rows, so nothing opens.
        If DataGridView1.CurrentRow IsNot Nothing Then changeCellVal(DataGridView1.CurrentRow.Index)
    End Sub

    Private Sub removeSlots(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripButton.Click, RemoveItemToolStripMenuItem.Click, removeRightClickItem.Click
        For Each selected As DataGridViewRow In DataGridView1.SelectedRows
            DataGridView1.Rows.Remove(selected)
        Next
        ' Ids are renumbered from 1 after removal. This keeps them in order, so importSlots can
        ' number new rows as RowCount + 1.
        For j As Integer = 0 To DataGridView1.RowCount - 1
            DataGridView1(0, j).Value = (j + 1).ToString
        Next
    End Sub

    Private Sub selectAllSlots(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click, selectAllRightClickItem.Click
        selectAll()
    End Sub

    Private Sub deselectAllSlots(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselectAllToolStripMenuItem.Click, deselectAllRightClickItem.Click
        deselectAll()
    End Sub

    Private Sub saveChangesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChangesToolStripMenuItem.Click
        saveChanges(0)
    End Sub

    'the tray icon goes with the window, before the display does
    Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        NotifyIcon1.Dispose()
    End Sub

    Private Sub quit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, QuitFileMysterToolStripMenuItem.Click
        Me.Close()
    End Sub

    'opens a page, file or mail with the program the system has for it
    Private Sub openAddress(ByVal address As String)
        Try
            ' Process.Start hands the address to the program the system associates with it.
            ' Failures are shown in a message rather than thrown to the handler.
            Process.Start(address)
        Catch ex As Exception
            MsgBox("Could not open " & address & " (" & ex.Message & ")", MsgBoxStyle.Exclamation, "FileMyster")
        End Try
    End Sub

    Private Sub viewLog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem.Click, logToolStripButton.Click
        openAddress(path & "\log.html")
    End Sub

    Private Sub exportLog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click, exportToolStripButton.Click
        With New SaveFileDialog With {.Filter = "Log (*.html)|*.html", .FileName = "log.html"}
            ' The True argument replaces any file already at the chosen name.
            If .ShowDialog(Me) = DialogResult.OK Then File.Copy(path & "\log.html", .FileName, True)
        End With
    End Sub

    Private Sub clearLog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click, clearToolStripButton.Click
        writeOriginalLog()
    End Sub

    'fmconfig.xml elements of the slot fields, in slotFields order
    Private ReadOnly slotElements() As Integer = {0, 1, 2, 3, 5, 6, 7, 16, 17, 22, 23, 24, 25}

    Private Sub exportSlots(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSlotsToolStripMenuItem.Click
        ' When the settings file is marked corrupt, there is no loaded file to copy from, so
        ' export is skipped.
        If xmlError = 1 Then Return
        With New SaveFileDialog With {.Filter = "Slots (*.xml)|*.xml"}
            If .ShowDialog(Me) <> DialogResult.OK Then Return
            Dim doc As New Xml.XmlDocument()
            ' The current settings file is the template. Only the slot elements and the count are
            ' replaced, and every other setting is carried over as stored.
            doc.Load(path & "\fmconfig.xml")
            Dim fields() As String = slotFields()
            For k As Integer = 0 To slotElements.Length - 1
                ' slotElements(k) pairs with fields(k). For example, k = 2 takes column 5 into
                ' element 2, which readXml reads as lastsyncInc.
                doc.DocumentElement.ChildNodes(slotElements(k)).InnerText = fields(k)
            Next
            doc.DocumentElement.ChildNodes(4).InnerText = DataGridView1.RowCount
            ' The result is saved only to the chosen file, and fmconfig.xml itself is not changed.
            doc.Save(.FileName)
        End With
    End Sub

    'appends the slots of an exported file, renumbered
    Private Sub importSlots(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportSlotsToolStripMenuItem.Click
        With New OpenFileDialog With {.Filter = "Slots (*.xml)|*.xml"}
            If .ShowDialog(Me) <> DialogResult.OK Then Return
            Dim doc As New Xml.XmlDocument()
            doc.Load(.FileName)
            Dim nodes As Xml.XmlNodeList = doc.DocumentElement.ChildNodes
            'grid columns 1 to 14; -1 is the status image
            Dim elements() As Integer = {0, 1, 6, 7, 2, 5, 3, 16, 17, -1, 22, 23, 24, 25}
            ' Element 4 gives the slot count. Entry number slot is taken from each field, so the
            ' trailing empty piece after the last "|" is never read.
            For slot As Integer = 0 To CInt(nodes(4).InnerText) - 1
                Dim values As New List(Of Object) From {(DataGridView1.RowCount + 1).ToString}
                For Each element As Integer In elements
                    If element < 0 Then
                        values.Add(My.Resources.empty)
                    Else
                        Dim entry As String = nodes(element).InnerText.Split("|")(slot)
                        ' The "<n>" prefix is cut at the first ">". For example, "<2>C:\B" becomes
                        ' "C:\B".
                        values.Add(entry.Substring(entry.IndexOf(">") + 1))
                    End If
                Next
                ' The id plus fourteen values fill columns 0 to 14. RowCount grows with each Add,
                ' so the next slot's id is one higher. Imported rows reach fmconfig.xml only when
                ' saveChanges writes.
                DataGridView1.Rows.Add(values.ToArray)
            Next
        End With
    End Sub

    Private Sub showPreferences(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        Using dialog As New Preferences
            ' A new Preferences form is made for each opening and disposed by Using once it
            ' closes.
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        If e.Button = MouseButtons.Right Then headerRightClick.Show(Cursor.Position)
    End Sub

    Private Sub toggleColumn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IdView.Click, SourceFolderView.Click, DestinationFolderView.Click, FileTypesView.Click, DirectionView.Click, LastSyncView.Click, ScheduleView.Click, nextSyncView.Click, backupDelFolderView.Click, backOverFolderView.Click
        Dim item As ToolStripMenuItem = sender
        ' The item's position in headerRightClick is used as the column index. For example, the
        ' third item toggles column 2, so the menu must stay in column order.
        Dim column As DataGridViewColumn = DataGridView1.Columns(headerRightClick.Items.IndexOf(item))
        column.Visible = Not column.Visible
        item.Checked = column.Visible
    End Sub

    'with the tray icon chosen, minimizing hides the window to the tray
    Private Sub Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Without the tray icon, minimizing behaves normally, since a hidden window would have no
        ' icon to bring it back.
        If WindowState = FormWindowState.Minimized AndAlso trayChecked = 1 Then Hide()
    End Sub

    Private Sub openFromTray(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileMysterToolStripMenuItem.Click
        Show()
        ' Show alone would leave a minimized window minimized, so the state is set back to Normal
        ' and Activate brings it to the front.
        WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub checkForUpdateClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        updateThread = New Thread(AddressOf checkForUpdate)
        ' The check runs off the UI thread with 0 as its argument, so anything it shows has to go
        ' through onUi setters such as showAvailableUpdate.
        updateThread.Start(0)
    End Sub

    Private Sub openSite(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentationToolStripMenuItem.Click, BateelsBlogToolStripMenuItem.Click, updateBtn.Click
        ' The update button opens the same page as the documentation item.
        openAddress("http://www.tormerix-software.example")
    End Sub

    Private Sub reportBug(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportBugToolStripMenuItem.Click
        ' A mailto address goes through the same path to the system's mail program.
        openAddress("mailto:support@tormerix-software.example")
    End Sub

    Private Sub showAbout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutFileMysterToolStripMenuItem.Click
        ' About is shown modally, owned by this window.
        About.ShowDialog(Me)
    End Sub
End Class
