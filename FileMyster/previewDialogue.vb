' Shows the entries of a chosen sync slot as checkable rows and walks the checked ones on a worker
' thread. Selecting a slot splits its pipe-delimited string from previewArray into grid rows of
' source, destination, action and backup flag. A checkbox placed on the grid ticks or clears every
' row at once. The sync button disables the slot list, resets each row's status image, checks
' every ticked row's backup flag and action, then re-enables the list through Invoke. The image
' helpers re-dispatch themselves onto the UI thread when called from another thread.
Imports System.Threading

Public Class previewDialogue
    Public previewArray As New ArrayList
    Dim c1 As New DataGridViewCheckBoxColumn
    Private WithEvents ckBox As New CheckBox
    Private Sub previewSlotGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles previewSlotGridView1.SelectionChanged
        previewDataGridView.Rows.Clear()
        Dim comp As String
        Dim srcDir, destDir, actionType, backupFlag As String
        ' The selected slot row's index picks the matching string, so previewArray must follow the
        ' slot grid's row order.
        comp = previewArray(previewSlotGridView1.CurrentRow.Index)
        MsgBox(comp)
        ' Each record is four fields, each ending in "|"; for example "C:\a|D:\b|Copy|Backup|"
        ' gives one row and leaves comp empty, which ends the loop.
        While comp <> String.Empty
            srcDir = comp.Substring(0, comp.IndexOf("|"))
            comp = comp.Remove(0, comp.IndexOf("|") + 1)
            destDir = comp.Substring(0, comp.IndexOf("|"))
            comp = comp.Remove(0, comp.IndexOf("|") + 1)
            actionType = comp.Substring(0, comp.IndexOf("|"))
            comp = comp.Remove(0, comp.IndexOf("|") + 1)
            backupFlag = comp.Substring(0, comp.IndexOf("|"))
            comp = comp.Remove(0, comp.IndexOf("|") + 1)
            previewDataGridView.Rows.Add(False, srcDir, destDir, actionType, backupFlag)

        End While
        ' Clearing the header box raises CheckedChanged only if it was ticked, which then sets
        ' every new row to False.
        ckBox.Checked = False
    End Sub

    Private Sub previewDialogue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        c1.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ckBox.BackColor = Color.Transparent
        ckBox.Size = New Size(New Point(20, 23))
        ckBox.CheckAlign = ContentAlignment.MiddleCenter
        ' With no Location set, the box sits at the grid's top-left corner.
        previewDataGridView.Controls.Add(ckBox)
    End Sub
    ''' <summary>
    ''' Shared field used only by the header checkbox handler; syncThread declares its own local i.
    ''' </summary>
    Private i As Integer
    Private Sub ckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBox.CheckedChanged
        i = 0
        If previewDataGridView.RowCount > 0 Then
            previewDataGridView.Item(1, i).Selected = True
        End If
        While i < previewDataGridView.RowCount
            ' Column 0 is the checkbox column, so every row follows the header box's state.
            previewDataGridView.Item(0, i).Value = ckBox.Checked
            i += 1
        End While
    End Sub
    Private syThread As Thread
    Private Sub syncToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles syncToolStripButton.Click
        ' The slot list stays off while the thread reads the rows, so they are not cleared under it.
        previewSlotGridView1.Enabled = False
        syThread = New Thread(AddressOf syncThread)
        syThread.SetApartmentState(ApartmentState.STA)
        syThread.Start()

    End Sub
    Private Sub syncThread()
        Dim actionType, backupText As String

        Dim i As Integer = 0
        ' Resets column 5 of each row before any checked row is handled.
        While (i < previewDataGridView.RowCount) 'initiale all cells
            hideImage(i)
            i += 1
        End While
        i = 0
        While i < previewDataGridView.RowCount
            ' Only rows whose column 0 checkbox is ticked are handled.
            If CBool(previewDataGridView.Item(0, i).Value) Then
                backupText = previewDataGridView.Item(4, i).Value.ToString
                If backupText.Contains("Backup") Then
                    MsgBox("back")
                End If
                actionType = previewDataGridView.Item(3, i).Value.ToString
                If actionType.Contains("Delete") Then
                    MsgBox("del")
                Else
                    MsgBox(previewDataGridView.Item(3, i).Value.ToString)
                End If

            End If
            i += 1
        End While
        ' The worker may not touch controls directly, so re-enabling the slot list is marshalled
        ' to the UI thread.
        Me.Invoke(New MethodInvoker(Sub() previewSlotGridView1.Enabled = True))

    End Sub
    Public Function sync(ByVal rowNum As Integer, ByVal flag As Integer, ByVal files() As String, ByVal srcDir As Integer, ByVal dstDir As Integer) As Integer
        Return 0
    End Function
    Sub loadingImage(ByVal i As Integer)
        If Me.previewDataGridView.InvokeRequired Then
            ' ContextCallback takes one Object, so i is boxed and this method runs again on the UI
            ' thread, where InvokeRequired is false.
            Me.Invoke(New System.Threading.ContextCallback(AddressOf loadingImage), i)
        Else
            previewDataGridView.Item(5, i).Value = My.Resources.syncing
        End If
    End Sub
    Sub completedImage(ByVal i As Integer)
        If Me.previewDataGridView.InvokeRequired Then
            Me.Invoke(New System.Threading.ContextCallback(AddressOf completedImage), i)
        Else
            previewDataGridView.Item(5, i).Value = My.Resources.tick
        End If
    End Sub
    Sub errorImage(ByVal i As Integer)
        If Me.previewDataGridView.InvokeRequired Then
            Me.Invoke(New System.Threading.ContextCallback(AddressOf errorImage), i)
        Else
            previewDataGridView.Item(5, i).Value = My.Resources.Fail
        End If
    End Sub
    Sub hideImage(ByVal i As Integer)
        If Me.previewDataGridView.InvokeRequired Then
            Me.Invoke(New System.Threading.ContextCallback(AddressOf hideImage), i)
        Else
            previewDataGridView.Item(5, i).Value = My.Resources.empty
            ' Resetting a row also selects its column 1 cell.
            previewDataGridView.Item(1, i).Selected = True
        End If
    End Sub
End Class
