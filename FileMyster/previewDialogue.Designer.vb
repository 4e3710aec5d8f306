<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class previewDialogue
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(previewDialogue))
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.previewDataGridView = New System.Windows.Forms.DataGridView()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.syncToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.stopToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.exportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.previewSlotGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SyncChkBox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Source = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Destination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Backup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.previewDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolBar.SuspendLayout()
        CType(Me.previewSlotGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'previewDataGridView
        '
        Me.previewDataGridView.AllowUserToAddRows = False
        Me.previewDataGridView.AllowUserToDeleteRows = False
        Me.previewDataGridView.AllowUserToResizeRows = False
        Me.previewDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.previewDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.previewDataGridView.BackgroundColor = System.Drawing.SystemColors.Control
        Me.previewDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.previewDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.previewDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.previewDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SyncChkBox, Me.Source, Me.Destination, Me.Type, Me.Backup, Me.status})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.previewDataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.previewDataGridView.Location = New System.Drawing.Point(77, 61)
        Me.previewDataGridView.MultiSelect = False
        Me.previewDataGridView.Name = "previewDataGridView"
        Me.previewDataGridView.RowHeadersVisible = False
        Me.previewDataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.previewDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.previewDataGridView.Size = New System.Drawing.Size(497, 337)
        Me.previewDataGridView.TabIndex = 0
        '
        'ToolBar
        '
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.syncToolStripButton, Me.stopToolStripButton, Me.exportToolStripButton})
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Padding = New System.Windows.Forms.Padding(0, 5, 1, 5)
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.Size = New System.Drawing.Size(574, 61)
        Me.ToolBar.TabIndex = 2
        Me.ToolBar.Text = "ToolStrip1"
        '
        'syncToolStripButton
        '
        Me.syncToolStripButton.Image = CType(resources.GetObject("syncToolStripButton.Image"), System.Drawing.Image)
        Me.syncToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.syncToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.syncToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.syncToolStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.syncToolStripButton.Name = "syncToolStripButton"
        Me.syncToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.syncToolStripButton.Size = New System.Drawing.Size(46, 51)
        Me.syncToolStripButton.Text = "Sync"
        Me.syncToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.syncToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.syncToolStripButton.ToolTipText = "Sync Selected Slot(s) (Ctrl+Shift+S)"
        '
        'stopToolStripButton
        '
        Me.stopToolStripButton.Image = CType(resources.GetObject("stopToolStripButton.Image"), System.Drawing.Image)
        Me.stopToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.stopToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.stopToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.stopToolStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.stopToolStripButton.Name = "stopToolStripButton"
        Me.stopToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.stopToolStripButton.Size = New System.Drawing.Size(46, 51)
        Me.stopToolStripButton.Text = "Stop"
        Me.stopToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.stopToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.stopToolStripButton.ToolTipText = "Stop Syncing Process (Ctrl+Shift+K)"
        Me.stopToolStripButton.Visible = False
        '
        'exportToolStripButton
        '
        Me.exportToolStripButton.Image = CType(resources.GetObject("exportToolStripButton.Image"), System.Drawing.Image)
        Me.exportToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.exportToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.exportToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.exportToolStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.exportToolStripButton.Name = "exportToolStripButton"
        Me.exportToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.exportToolStripButton.Size = New System.Drawing.Size(77, 51)
        Me.exportToolStripButton.Text = "Export Log"
        Me.exportToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.exportToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.exportToolStripButton.ToolTipText = "Export Sync Log (Ctrl+E)"
        '
        'previewSlotGridView1
        '
        Me.previewSlotGridView1.AllowUserToAddRows = False
        Me.previewSlotGridView1.AllowUserToDeleteRows = False
        Me.previewSlotGridView1.AllowUserToResizeRows = False
        Me.previewSlotGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.previewSlotGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.previewSlotGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.previewSlotGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.previewSlotGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.previewSlotGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.previewSlotGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.previewSlotGridView1.Location = New System.Drawing.Point(0, 61)
        Me.previewSlotGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.previewSlotGridView1.MultiSelect = False
        Me.previewSlotGridView1.Name = "previewSlotGridView1"
        Me.previewSlotGridView1.RowHeadersVisible = False
        Me.previewSlotGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.previewSlotGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.previewSlotGridView1.Size = New System.Drawing.Size(77, 337)
        Me.previewSlotGridView1.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Select Slot"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'SyncChkBox
        '
        Me.SyncChkBox.FillWeight = 3.9!
        Me.SyncChkBox.HeaderText = ""
        Me.SyncChkBox.MinimumWidth = 19
        Me.SyncChkBox.Name = "SyncChkBox"
        Me.SyncChkBox.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SyncChkBox.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SyncChkBox.Width = 19
        '
        'Source
        '
        Me.Source.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Source.FillWeight = 38.25105!
        Me.Source.HeaderText = "Source"
        Me.Source.Name = "Source"
        Me.Source.ReadOnly = True
        '
        'Destination
        '
        Me.Destination.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Destination.FillWeight = 38.25105!
        Me.Destination.HeaderText = "Destination"
        Me.Destination.Name = "Destination"
        Me.Destination.ReadOnly = True
        '
        'Type
        '
        Me.Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Type.FillWeight = 12.75035!
        Me.Type.HeaderText = "Action"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        '
        'Backup
        '
        Me.Backup.HeaderText = "Backup"
        Me.Backup.Name = "Backup"
        Me.Backup.Width = 69
        '
        'status
        '
        Me.status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.status.FillWeight = 8.213414!
        Me.status.HeaderText = ""
        Me.status.Image = My.Resources.Resources.empty
        Me.status.MinimumWidth = 15
        Me.status.Name = "status"
        Me.status.ReadOnly = True
        '
        'previewDialogue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 398)
        Me.Controls.Add(Me.previewSlotGridView1)
        Me.Controls.Add(Me.previewDataGridView)
        Me.Controls.Add(Me.ToolBar)
        Me.MinimizeBox = False
        Me.Name = "previewDialogue"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preview"
        CType(Me.previewDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        CType(Me.previewSlotGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents previewDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents syncToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents stopToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents exportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents previewSlotGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SyncChkBox As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Source As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Destination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Backup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents status As System.Windows.Forms.DataGridViewImageColumn
End Class
