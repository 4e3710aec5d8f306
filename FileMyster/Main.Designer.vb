Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle18 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle19 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle20 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle21 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.RightClickMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditSlotRightClickMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.selectAllRightClickItem = New System.Windows.Forms.ToolStripMenuItem
        Me.deselectAllRightClickItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.addRightClickItem = New System.Windows.Forms.ToolStripMenuItem
        Me.removeRightClickItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Timers.Timer
        Me.MenuBar = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportSlotsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportSlotsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopSyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeselectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BateelsBlogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutFileMysterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportBugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.addToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.RemoveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.previewStripButton = New System.Windows.Forms.ToolStripButton
        Me.syncToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.stopToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.logToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.exportToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.clearToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.updateBtn = New System.Windows.Forms.ToolStripButton
        Me.statusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.fileNameLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.copiedLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.totalProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.srcFolder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dstFolder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fileType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.syncDirection = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lastSync = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Schedule = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nextSync = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.deleteFolder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.overwrittenFolder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.status = New System.Windows.Forms.DataGridViewImageColumn
        Me.suser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.spass = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.duser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dpass = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lockLabel = New System.Windows.Forms.Label
        Me.OpenFileMysterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuitFileMysterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.notifyRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.headerRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IdView = New System.Windows.Forms.ToolStripMenuItem
        Me.SourceFolderView = New System.Windows.Forms.ToolStripMenuItem
        Me.DestinationFolderView = New System.Windows.Forms.ToolStripMenuItem
        Me.FileTypesView = New System.Windows.Forms.ToolStripMenuItem
        Me.DirectionView = New System.Windows.Forms.ToolStripMenuItem
        Me.LastSyncView = New System.Windows.Forms.ToolStripMenuItem
        Me.ScheduleView = New System.Windows.Forms.ToolStripMenuItem
        Me.nextSyncView = New System.Windows.Forms.ToolStripMenuItem
        Me.backupDelFolderView = New System.Windows.Forms.ToolStripMenuItem
        Me.backOverFolderView = New System.Windows.Forms.ToolStripMenuItem
        Me.lockPic = New System.Windows.Forms.PictureBox
        Me.RightClickMenu.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuBar.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.notifyRightClick.SuspendLayout()
        Me.headerRightClick.SuspendLayout()
        CType(Me.lockPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RightClickMenu
        '
        Me.RightClickMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditSlotRightClickMenuItem, Me.ToolStripSeparator5, Me.selectAllRightClickItem, Me.deselectAllRightClickItem, Me.ToolStripSeparator4, Me.addRightClickItem, Me.removeRightClickItem})
        Me.RightClickMenu.Name = "RightClickMenu"
        Me.RightClickMenu.Size = New System.Drawing.Size(141, 126)
        '
        'EditSlotRightClickMenuItem
        '
        Me.EditSlotRightClickMenuItem.Name = "EditSlotRightClickMenuItem"
        Me.EditSlotRightClickMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.EditSlotRightClickMenuItem.Text = "Edit Slot"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(137, 6)
        '
        'selectAllRightClickItem
        '
        Me.selectAllRightClickItem.Name = "selectAllRightClickItem"
        Me.selectAllRightClickItem.Size = New System.Drawing.Size(140, 22)
        Me.selectAllRightClickItem.Text = "Select All"
        '
        'deselectAllRightClickItem
        '
        Me.deselectAllRightClickItem.Name = "deselectAllRightClickItem"
        Me.deselectAllRightClickItem.Size = New System.Drawing.Size(140, 22)
        Me.deselectAllRightClickItem.Text = "Deselect All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(137, 6)
        '
        'addRightClickItem
        '
        Me.addRightClickItem.Name = "addRightClickItem"
        Me.addRightClickItem.Size = New System.Drawing.Size(140, 22)
        Me.addRightClickItem.Text = "Add Slot"
        '
        'removeRightClickItem
        '
        Me.removeRightClickItem.Name = "removeRightClickItem"
        Me.removeRightClickItem.Size = New System.Drawing.Size(140, 22)
        Me.removeRightClickItem.Text = "Remove Slot"
        '
        'Timer1
        '
        Me.Timer1.SynchronizingObject = Me
        '
        'MenuBar
        '
        Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem1, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuBar.Size = New System.Drawing.Size(844, 24)
        Me.MenuBar.TabIndex = 0
        Me.MenuBar.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewItemToolStripMenuItem, Me.RemoveItemToolStripMenuItem, Me.ImportSlotsToolStripMenuItem, Me.ExportSlotsToolStripMenuItem, Me.ToolStripSeparator1, Me.PreviewToolStripMenuItem, Me.SyncToolStripMenuItem, Me.StopSyncToolStripMenuItem, Me.ToolStripSeparator2, Me.SaveChangesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewItemToolStripMenuItem
        '
        Me.NewItemToolStripMenuItem.Image = CType(resources.GetObject("NewItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewItemToolStripMenuItem.Name = "NewItemToolStripMenuItem"
        Me.NewItemToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewItemToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.NewItemToolStripMenuItem.Text = "Add Slot"
        Me.NewItemToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.NewItemToolStripMenuItem.ToolTipText = "Add New Slot"
        '
        'RemoveItemToolStripMenuItem
        '
        Me.RemoveItemToolStripMenuItem.Image = CType(resources.GetObject("RemoveItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveItemToolStripMenuItem.Name = "RemoveItemToolStripMenuItem"
        Me.RemoveItemToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.RemoveItemToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.RemoveItemToolStripMenuItem.Text = "Remove Slot(s)"
        Me.RemoveItemToolStripMenuItem.ToolTipText = "Remove Selected Slots(s)"
        '
        'ImportSlotsToolStripMenuItem
        '
        Me.ImportSlotsToolStripMenuItem.Name = "ImportSlotsToolStripMenuItem"
        Me.ImportSlotsToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ImportSlotsToolStripMenuItem.Text = "Import Slots"
        '
        'ExportSlotsToolStripMenuItem
        '
        Me.ExportSlotsToolStripMenuItem.Name = "ExportSlotsToolStripMenuItem"
        Me.ExportSlotsToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ExportSlotsToolStripMenuItem.Text = "Export Slots"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(196, 6)
        '
        'PreviewToolStripMenuItem
        '
        Me.PreviewToolStripMenuItem.Enabled = False
        Me.PreviewToolStripMenuItem.Name = "PreviewToolStripMenuItem"
        Me.PreviewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PreviewToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.PreviewToolStripMenuItem.Text = "Preview"
        Me.PreviewToolStripMenuItem.Visible = False
        '
        'SyncToolStripMenuItem
        '
        Me.SyncToolStripMenuItem.Image = CType(resources.GetObject("SyncToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SyncToolStripMenuItem.Name = "SyncToolStripMenuItem"
        Me.SyncToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SyncToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.SyncToolStripMenuItem.Text = "Sync"
        Me.SyncToolStripMenuItem.ToolTipText = "Sync Selected Slot(s)"
        '
        'StopSyncToolStripMenuItem
        '
        Me.StopSyncToolStripMenuItem.Enabled = False
        Me.StopSyncToolStripMenuItem.Image = CType(resources.GetObject("StopSyncToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StopSyncToolStripMenuItem.Name = "StopSyncToolStripMenuItem"
        Me.StopSyncToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.StopSyncToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.StopSyncToolStripMenuItem.Text = "Stop Sync"
        Me.StopSyncToolStripMenuItem.ToolTipText = "Stop Current Syncing Process"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'SaveChangesToolStripMenuItem
        '
        Me.SaveChangesToolStripMenuItem.Name = "SaveChangesToolStripMenuItem"
        Me.SaveChangesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveChangesToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.SaveChangesToolStripMenuItem.Text = "Save Changes"
        Me.SaveChangesToolStripMenuItem.ToolTipText = "Save changes"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ExitToolStripMenuItem.Text = "Quit"
        Me.ExitToolStripMenuItem.ToolTipText = "Quit FileMyster"
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.DeselectAllToolStripMenuItem, Me.ToolStripSeparator3, Me.PreferencesToolStripMenuItem})
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem1.Text = "Edit"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        Me.SelectAllToolStripMenuItem.ToolTipText = "Select All Slots"
        '
        'DeselectAllToolStripMenuItem
        '
        Me.DeselectAllToolStripMenuItem.Name = "DeselectAllToolStripMenuItem"
        Me.DeselectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DeselectAllToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.DeselectAllToolStripMenuItem.Text = "Deselect All"
        Me.DeselectAllToolStripMenuItem.ToolTipText = "De-Select all slots"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(175, 6)
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl + ,"
        Me.PreferencesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Oemcomma), System.Windows.Forms.Keys)
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ClearToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Log"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.Image = CType(resources.GetObject("ViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ViewToolStripMenuItem.Text = "View Log"
        Me.ViewToolStripMenuItem.ToolTipText = "View Sync Log"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Image = CType(resources.GetObject("ExportToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExportToolStripMenuItem.Text = "Export Log"
        Me.ExportToolStripMenuItem.ToolTipText = "Export Sync Log"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Image = CType(resources.GetObject("ClearToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ClearToolStripMenuItem.Text = "Clear Log"
        Me.ClearToolStripMenuItem.ToolTipText = "Clear Sync Log"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentationToolStripMenuItem, Me.BateelsBlogToolStripMenuItem, Me.AboutFileMysterToolStripMenuItem, Me.ToolStripSeparator6, Me.CheckForUpdateToolStripMenuItem, Me.ReportBugToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'DocumentationToolStripMenuItem
        '
        Me.DocumentationToolStripMenuItem.Image = CType(resources.GetObject("DocumentationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DocumentationToolStripMenuItem.Name = "DocumentationToolStripMenuItem"
        Me.DocumentationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.DocumentationToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DocumentationToolStripMenuItem.Text = "Documentation"
        Me.DocumentationToolStripMenuItem.ToolTipText = "View FileMyster Documentation"
        '
        'BateelsBlogToolStripMenuItem
        '
        Me.BateelsBlogToolStripMenuItem.Image = CType(resources.GetObject("BateelsBlogToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BateelsBlogToolStripMenuItem.Name = "BateelsBlogToolStripMenuItem"
        Me.BateelsBlogToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.BateelsBlogToolStripMenuItem.Text = "Tormerix's Blog"
        '
        'AboutFileMysterToolStripMenuItem
        '
        Me.AboutFileMysterToolStripMenuItem.Image = CType(resources.GetObject("AboutFileMysterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutFileMysterToolStripMenuItem.Name = "AboutFileMysterToolStripMenuItem"
        Me.AboutFileMysterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.AboutFileMysterToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AboutFileMysterToolStripMenuItem.Text = "About FileMyster"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(198, 6)
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check For Update"
        '
        'ReportBugToolStripMenuItem
        '
        Me.ReportBugToolStripMenuItem.Image = CType(resources.GetObject("ReportBugToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReportBugToolStripMenuItem.Name = "ReportBugToolStripMenuItem"
        Me.ReportBugToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ReportBugToolStripMenuItem.Text = "Report Bug"
        '
        'ToolBar
        '
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addToolStripButton, Me.RemoveToolStripButton, Me.previewStripButton, Me.syncToolStripButton, Me.stopToolStripButton, Me.logToolStripButton, Me.exportToolStripButton, Me.clearToolStripButton, Me.updateBtn})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Padding = New System.Windows.Forms.Padding(0, 5, 1, 5)
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.Size = New System.Drawing.Size(844, 61)
        Me.ToolBar.TabIndex = 1
        Me.ToolBar.Text = "ToolStrip1"
        '
        'addToolStripButton
        '
        Me.addToolStripButton.Image = CType(resources.GetObject("addToolStripButton.Image"), System.Drawing.Image)
        Me.addToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.addToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.addToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.addToolStripButton.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.addToolStripButton.Name = "addToolStripButton"
        Me.addToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.addToolStripButton.Size = New System.Drawing.Size(41, 51)
        Me.addToolStripButton.Text = "Add"
        Me.addToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.addToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.addToolStripButton.ToolTipText = "Add New Slot (Ctrl+N)"
        '
        'RemoveToolStripButton
        '
        Me.RemoveToolStripButton.Image = CType(resources.GetObject("RemoveToolStripButton.Image"), System.Drawing.Image)
        Me.RemoveToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RemoveToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveToolStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.RemoveToolStripButton.Name = "RemoveToolStripButton"
        Me.RemoveToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.RemoveToolStripButton.Size = New System.Drawing.Size(64, 51)
        Me.RemoveToolStripButton.Text = "Remove"
        Me.RemoveToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RemoveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RemoveToolStripButton.ToolTipText = "Remove Selected Slot(s) (Del)"
        '
        'previewStripButton
        '
        Me.previewStripButton.Image = CType(resources.GetObject("previewStripButton.Image"), System.Drawing.Image)
        Me.previewStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.previewStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.previewStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.previewStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.previewStripButton.Name = "previewStripButton"
        Me.previewStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.previewStripButton.Size = New System.Drawing.Size(62, 51)
        Me.previewStripButton.Text = "Preview"
        Me.previewStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.previewStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.previewStripButton.ToolTipText = "Preview (Ctrl + P)"
        Me.previewStripButton.Visible = False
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
        'logToolStripButton
        '
        Me.logToolStripButton.Image = CType(resources.GetObject("logToolStripButton.Image"), System.Drawing.Image)
        Me.logToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.logToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.logToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.logToolStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.logToolStripButton.Name = "logToolStripButton"
        Me.logToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.logToolStripButton.Size = New System.Drawing.Size(69, 51)
        Me.logToolStripButton.Text = "View Log"
        Me.logToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.logToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.logToolStripButton.ToolTipText = "View Sync Log (Ctrl+L)"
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
        'clearToolStripButton
        '
        Me.clearToolStripButton.Image = CType(resources.GetObject("clearToolStripButton.Image"), System.Drawing.Image)
        Me.clearToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.clearToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.clearToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.clearToolStripButton.Margin = New System.Windows.Forms.Padding(0)
        Me.clearToolStripButton.Name = "clearToolStripButton"
        Me.clearToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.clearToolStripButton.Size = New System.Drawing.Size(71, 51)
        Me.clearToolStripButton.Text = "Clear Log"
        Me.clearToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.clearToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.clearToolStripButton.ToolTipText = "Clear Sync Log (Ctrl + C)"
        '
        'updateBtn
        '
        Me.updateBtn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.updateBtn.Image = CType(resources.GetObject("updateBtn.Image"), System.Drawing.Image)
        Me.updateBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.updateBtn.Name = "updateBtn"
        Me.updateBtn.Size = New System.Drawing.Size(135, 48)
        Me.updateBtn.Text = "Checking for update"
        Me.updateBtn.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.updateBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.updateBtn.ToolTipText = "Checking for update"
        Me.updateBtn.Visible = False
        '
        'statusLabel
        '
        Me.statusLabel.AutoSize = False
        Me.statusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.statusLabel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.statusLabel.ForeColor = System.Drawing.Color.Black
        Me.statusLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(100, 22)
        Me.statusLabel.Text = "Ready"
        Me.statusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.statusLabel.ToolTipText = "Status"
        '
        'fileNameLabel
        '
        Me.fileNameLabel.AutoSize = False
        Me.fileNameLabel.Font = New System.Drawing.Font("Tahoma", 6.0!)
        Me.fileNameLabel.ForeColor = System.Drawing.Color.Black
        Me.fileNameLabel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 2)
        Me.fileNameLabel.Name = "fileNameLabel"
        Me.fileNameLabel.Size = New System.Drawing.Size(506, 17)
        Me.fileNameLabel.Spring = True
        Me.fileNameLabel.Text = "Searching..."
        Me.fileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.fileNameLabel.ToolTipText = "Copying File"
        Me.fileNameLabel.Visible = False
        '
        'copiedLabel
        '
        Me.copiedLabel.AutoSize = False
        Me.copiedLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.copiedLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.copiedLabel.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.copiedLabel.ForeColor = System.Drawing.Color.Black
        Me.copiedLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.copiedLabel.Name = "copiedLabel"
        Me.copiedLabel.Size = New System.Drawing.Size(120, 22)
        Me.copiedLabel.Text = "0  of Unknown"
        Me.copiedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.copiedLabel.Visible = False
        '
        'totalProgress
        '
        Me.totalProgress.AutoSize = False
        Me.totalProgress.Margin = New System.Windows.Forms.Padding(5, 3, 0, 3)
        Me.totalProgress.Name = "totalProgress"
        Me.totalProgress.Size = New System.Drawing.Size(90, 16)
        Me.totalProgress.Visible = False
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel, Me.fileNameLabel, Me.copiedLabel, Me.totalProgress})
        Me.StatusBar.Location = New System.Drawing.Point(0, 556)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(844, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 5
        Me.StatusBar.Text = "StatusStrip1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.DimGray
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.srcFolder, Me.dstFolder, Me.fileType, Me.syncDirection, Me.lastSync, Me.Schedule, Me.nextSync, Me.deleteFolder, Me.overwrittenFolder, Me.status, Me.suser, Me.spass, Me.duser, Me.dpass})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.Color.DimGray
        Me.DataGridView1.Location = New System.Drawing.Point(0, 85)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.DimGray
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(844, 471)
        Me.DataGridView1.TabIndex = 3
        '
        'ID
        '
        Me.ID.ContextMenuStrip = Me.RightClickMenu
        Me.ID.FillWeight = 5.0!
        Me.ID.HeaderText = "ID"
        Me.ID.MinimumWidth = 15
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Width = 30
        '
        'srcFolder
        '
        Me.srcFolder.ContextMenuStrip = Me.RightClickMenu
        Me.srcFolder.FillWeight = 40.0!
        Me.srcFolder.HeaderText = "Source Folder"
        Me.srcFolder.MinimumWidth = 15
        Me.srcFolder.Name = "srcFolder"
        Me.srcFolder.ReadOnly = True
        Me.srcFolder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.srcFolder.Width = 157
        '
        'dstFolder
        '
        Me.dstFolder.ContextMenuStrip = Me.RightClickMenu
        Me.dstFolder.FillWeight = 40.0!
        Me.dstFolder.HeaderText = "Destination Folder"
        Me.dstFolder.MinimumWidth = 15
        Me.dstFolder.Name = "dstFolder"
        Me.dstFolder.ReadOnly = True
        Me.dstFolder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dstFolder.Width = 157
        '
        'fileType
        '
        Me.fileType.ContextMenuStrip = Me.RightClickMenu
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fileType.DefaultCellStyle = DataGridViewCellStyle19
        Me.fileType.FillWeight = 20.0!
        Me.fileType.HeaderText = "File Types"
        Me.fileType.MinimumWidth = 15
        Me.fileType.Name = "fileType"
        Me.fileType.ReadOnly = True
        Me.fileType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fileType.Width = 80
        '
        'syncDirection
        '
        Me.syncDirection.ContextMenuStrip = Me.RightClickMenu
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.syncDirection.DefaultCellStyle = DataGridViewCellStyle20
        Me.syncDirection.FillWeight = 5.0!
        Me.syncDirection.HeaderText = "Direction"
        Me.syncDirection.MinimumWidth = 15
        Me.syncDirection.Name = "syncDirection"
        Me.syncDirection.ReadOnly = True
        Me.syncDirection.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.syncDirection.Width = 53
        '
        'lastSync
        '
        Me.lastSync.ContextMenuStrip = Me.RightClickMenu
        Me.lastSync.FillWeight = 5.0!
        Me.lastSync.HeaderText = "Last Sync"
        Me.lastSync.MinimumWidth = 15
        Me.lastSync.Name = "lastSync"
        Me.lastSync.ReadOnly = True
        Me.lastSync.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.lastSync.Width = 145
        '
        'Schedule
        '
        Me.Schedule.ContextMenuStrip = Me.RightClickMenu
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Schedule.DefaultCellStyle = DataGridViewCellStyle21
        Me.Schedule.FillWeight = 5.0!
        Me.Schedule.HeaderText = "Schedule"
        Me.Schedule.MinimumWidth = 15
        Me.Schedule.Name = "Schedule"
        Me.Schedule.ReadOnly = True
        Me.Schedule.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Schedule.Width = 90
        '
        'nextSync
        '
        Me.nextSync.ContextMenuStrip = Me.RightClickMenu
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nextSync.DefaultCellStyle = DataGridViewCellStyle14
        Me.nextSync.FillWeight = 5.0!
        Me.nextSync.HeaderText = "Next Sync"
        Me.nextSync.MinimumWidth = 15
        Me.nextSync.Name = "nextSync"
        Me.nextSync.ReadOnly = True
        Me.nextSync.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nextSync.Width = 70
        '
        'deleteFolder
        '
        Me.deleteFolder.ContextMenuStrip = Me.RightClickMenu
        Me.deleteFolder.HeaderText = "Backup Deleted Folder"
        Me.deleteFolder.MinimumWidth = 15
        Me.deleteFolder.Name = "deleteFolder"
        Me.deleteFolder.ReadOnly = True
        Me.deleteFolder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.deleteFolder.Width = 130
        '
        'overwrittenFolder
        '
        Me.overwrittenFolder.ContextMenuStrip = Me.RightClickMenu
        Me.overwrittenFolder.HeaderText = "Backup Overwritten Folder"
        Me.overwrittenFolder.MinimumWidth = 15
        Me.overwrittenFolder.Name = "overwrittenFolder"
        Me.overwrittenFolder.ReadOnly = True
        Me.overwrittenFolder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.overwrittenFolder.Width = 130
        '
        'status
        '
        Me.status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.status.ContextMenuStrip = Me.RightClickMenu
        Me.status.FillWeight = 5.0!
        Me.status.HeaderText = ""
        Me.status.MinimumWidth = 15
        Me.status.Name = "status"
        Me.status.ReadOnly = True
        '
        'suser
        '
        Me.suser.HeaderText = "suser"
        Me.suser.Name = "suser"
        Me.suser.Visible = False
        '
        'spass
        '
        Me.spass.HeaderText = "spass"
        Me.spass.Name = "spass"
        Me.spass.Visible = False
        '
        'duser
        '
        Me.duser.HeaderText = "duser"
        Me.duser.Name = "duser"
        Me.duser.Visible = False
        '
        'dpass
        '
        Me.dpass.HeaderText = "dpass"
        Me.dpass.Name = "dpass"
        Me.dpass.Visible = False
        '
        'lockLabel
        '
        Me.lockLabel.AutoSize = True
        Me.lockLabel.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lockLabel.Location = New System.Drawing.Point(308, 330)
        Me.lockLabel.Name = "lockLabel"
        Me.lockLabel.Size = New System.Drawing.Size(229, 34)
        Me.lockLabel.TabIndex = 8
        Me.lockLabel.Text = "For protection, FileMyster is disabled" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "since Auto-Sync is currently runn" & _
            "ing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lockLabel.Visible = False
        '
        'OpenFileMysterToolStripMenuItem
        '
        Me.OpenFileMysterToolStripMenuItem.Name = "OpenFileMysterToolStripMenuItem"
        Me.OpenFileMysterToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.OpenFileMysterToolStripMenuItem.Text = "Open FileMyster"
        '
        'QuitFileMysterToolStripMenuItem
        '
        Me.QuitFileMysterToolStripMenuItem.Name = "QuitFileMysterToolStripMenuItem"
        Me.QuitFileMysterToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.QuitFileMysterToolStripMenuItem.Text = "Quit FileMyster"
        '
        'notifyRightClick
        '
        Me.notifyRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileMysterToolStripMenuItem, Me.QuitFileMysterToolStripMenuItem})
        Me.notifyRightClick.Name = "notifyRightClick"
        Me.notifyRightClick.ShowImageMargin = False
        Me.notifyRightClick.Size = New System.Drawing.Size(136, 48)
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.notifyRightClick
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "FileMyster"
        '
        'headerRightClick
        '
        Me.headerRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IdView, Me.SourceFolderView, Me.DestinationFolderView, Me.FileTypesView, Me.DirectionView, Me.LastSyncView, Me.ScheduleView, Me.nextSyncView, Me.backupDelFolderView, Me.backOverFolderView})
        Me.headerRightClick.Name = "tableHeaderRightClick"
        Me.headerRightClick.Size = New System.Drawing.Size(215, 224)
        '
        'IdView
        '
        Me.IdView.CheckOnClick = True
        Me.IdView.Name = "IdView"
        Me.IdView.Size = New System.Drawing.Size(214, 22)
        Me.IdView.Text = "ID"
        '
        'SourceFolderView
        '
        Me.SourceFolderView.CheckOnClick = True
        Me.SourceFolderView.Name = "SourceFolderView"
        Me.SourceFolderView.Size = New System.Drawing.Size(214, 22)
        Me.SourceFolderView.Text = "Source Folder"
        '
        'DestinationFolderView
        '
        Me.DestinationFolderView.CheckOnClick = True
        Me.DestinationFolderView.Name = "DestinationFolderView"
        Me.DestinationFolderView.Size = New System.Drawing.Size(214, 22)
        Me.DestinationFolderView.Text = "Destination Folder"
        '
        'FileTypesView
        '
        Me.FileTypesView.CheckOnClick = True
        Me.FileTypesView.Name = "FileTypesView"
        Me.FileTypesView.Size = New System.Drawing.Size(214, 22)
        Me.FileTypesView.Text = "File Types"
        '
        'DirectionView
        '
        Me.DirectionView.CheckOnClick = True
        Me.DirectionView.Name = "DirectionView"
        Me.DirectionView.Size = New System.Drawing.Size(214, 22)
        Me.DirectionView.Text = "Direction"
        '
        'LastSyncView
        '
        Me.LastSyncView.CheckOnClick = True
        Me.LastSyncView.Name = "LastSyncView"
        Me.LastSyncView.Size = New System.Drawing.Size(214, 22)
        Me.LastSyncView.Text = "Last Sync"
        '
        'ScheduleView
        '
        Me.ScheduleView.CheckOnClick = True
        Me.ScheduleView.Name = "ScheduleView"
        Me.ScheduleView.Size = New System.Drawing.Size(214, 22)
        Me.ScheduleView.Text = "Schedule"
        '
        'nextSyncView
        '
        Me.nextSyncView.CheckOnClick = True
        Me.nextSyncView.Name = "nextSyncView"
        Me.nextSyncView.Size = New System.Drawing.Size(214, 22)
        Me.nextSyncView.Text = "Next Sync"
        '
        'backupDelFolderView
        '
        Me.backupDelFolderView.Name = "backupDelFolderView"
        Me.backupDelFolderView.Size = New System.Drawing.Size(214, 22)
        Me.backupDelFolderView.Text = "Backup Deleted Folder"
        '
        'backOverFolderView
        '
        Me.backOverFolderView.Name = "backOverFolderView"
        Me.backOverFolderView.Size = New System.Drawing.Size(214, 22)
        Me.backOverFolderView.Text = "Backup Overwritten Folder"
        '
        'lockPic
        '
        Me.lockPic.Image = CType(resources.GetObject("lockPic.Image"), System.Drawing.Image)
        Me.lockPic.Location = New System.Drawing.Point(371, 214)
        Me.lockPic.Name = "lockPic"
        Me.lockPic.Size = New System.Drawing.Size(104, 105)
        Me.lockPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.lockPic.TabIndex = 6
        Me.lockPic.TabStop = False
        Me.lockPic.Visible = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(844, 578)
        Me.Controls.Add(Me.lockPic)
        Me.Controls.Add(Me.lockLabel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.MenuBar)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.DimGray
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuBar
        Me.MinimumSize = New System.Drawing.Size(401, 317)
        Me.Name = "Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FileMyster"
        Me.RightClickMenu.ResumeLayout(False)
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuBar.ResumeLayout(False)
        Me.MenuBar.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.notifyRightClick.ResumeLayout(False)
        Me.headerRightClick.ResumeLayout(False)
        CType(Me.lockPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
