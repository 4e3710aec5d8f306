Partial Public Class slotDialog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(slotDialog))
        Me.okBtn = New System.Windows.Forms.Button
        Me.cancelBtn = New System.Windows.Forms.Button
        Me.dirGroupBox = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.fullMirrorRadioButton = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.halfMirrorRadioButton = New System.Windows.Forms.RadioButton
        Me.twoWayRadioButton = New System.Windows.Forms.RadioButton
        Me.oneWayRadioButton = New System.Windows.Forms.RadioButton
        Me.schGroupBox = New System.Windows.Forms.GroupBox
        Me.scheduleRadioBtn = New System.Windows.Forms.RadioButton
        Me.userDefinedRadioBtn = New System.Windows.Forms.RadioButton
        Me.syncFreqTextBox = New System.Windows.Forms.TextBox
        Me.rstBtn = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.syncFreqCombo = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.minCombo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.freqCombo = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.hourCombo = New System.Windows.Forms.ComboBox
        Me.schCheck = New System.Windows.Forms.CheckBox
        Me.typesGroupBox = New System.Windows.Forms.GroupBox
        Me.excRadioButton = New System.Windows.Forms.RadioButton
        Me.excFileTypeTextbox = New System.Windows.Forms.TextBox
        Me.incRadioButton = New System.Windows.Forms.RadioButton
        Me.allRadioButton = New System.Windows.Forms.RadioButton
        Me.incFileTypeTextbox = New System.Windows.Forms.TextBox
        Me.srcDstGroupBox = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dstBtn = New System.Windows.Forms.Button
        Me.srcBtn = New System.Windows.Forms.Button
        Me.dstTextBox = New System.Windows.Forms.TextBox
        Me.srcTextBox = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.deletedFilesMsg = New System.Windows.Forms.Label
        Me.deletedChkBox = New System.Windows.Forms.CheckBox
        Me.deletedTextBox = New System.Windows.Forms.TextBox
        Me.deletedBtn = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.overwrittenChkBox = New System.Windows.Forms.CheckBox
        Me.overwrittenTextBox = New System.Windows.Forms.TextBox
        Me.overwrittenBtn = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dstAuthGroupBox = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.dstAuthPassword = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.dstAuthUsername = New System.Windows.Forms.TextBox
        Me.dstServiceAuthRadioBtn = New System.Windows.Forms.RadioButton
        Me.dstUserAuthRadioBtn = New System.Windows.Forms.RadioButton
        Me.srcAuthGroupBox = New System.Windows.Forms.GroupBox
        Me.authPasswordLb = New System.Windows.Forms.Label
        Me.srcAuthPassword = New System.Windows.Forms.TextBox
        Me.authUsernameLb = New System.Windows.Forms.Label
        Me.srcAuthUsername = New System.Windows.Forms.TextBox
        Me.srcServiceAuthRadioBtn = New System.Windows.Forms.RadioButton
        Me.srcUserAuthRadioBtn = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.dirGroupBox.SuspendLayout()
        Me.schGroupBox.SuspendLayout()
        Me.typesGroupBox.SuspendLayout()
        Me.srcDstGroupBox.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.dstAuthGroupBox.SuspendLayout()
        Me.srcAuthGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'okBtn
        '
        Me.okBtn.Location = New System.Drawing.Point(72, 383)
        Me.okBtn.Name = "okBtn"
        Me.okBtn.Size = New System.Drawing.Size(75, 23)
        Me.okBtn.TabIndex = 1
        Me.okBtn.Text = "OK"
        Me.okBtn.UseVisualStyleBackColor = True
        '
        'cancelBtn
        '
        Me.cancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelBtn.Location = New System.Drawing.Point(153, 383)
        Me.cancelBtn.Name = "cancelBtn"
        Me.cancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.cancelBtn.TabIndex = 2
        Me.cancelBtn.Text = "Cancel"
        Me.cancelBtn.UseVisualStyleBackColor = True
        '
        'dirGroupBox
        '
        Me.dirGroupBox.Controls.Add(Me.Label13)
        Me.dirGroupBox.Controls.Add(Me.fullMirrorRadioButton)
        Me.dirGroupBox.Controls.Add(Me.Label9)
        Me.dirGroupBox.Controls.Add(Me.Label8)
        Me.dirGroupBox.Controls.Add(Me.Label1)
        Me.dirGroupBox.Controls.Add(Me.halfMirrorRadioButton)
        Me.dirGroupBox.Controls.Add(Me.twoWayRadioButton)
        Me.dirGroupBox.Controls.Add(Me.oneWayRadioButton)
        Me.dirGroupBox.Location = New System.Drawing.Point(7, 125)
        Me.dirGroupBox.Name = "dirGroupBox"
        Me.dirGroupBox.Size = New System.Drawing.Size(261, 113)
        Me.dirGroupBox.TabIndex = 1
        Me.dirGroupBox.TabStop = False
        Me.dirGroupBox.Text = "Sync Direction"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.Label13.Location = New System.Drawing.Point(73, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(169, 11)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "(Two Way and Delete Files From Both)"
        '
        'fullMirrorRadioButton
        '
        Me.fullMirrorRadioButton.AutoSize = True
        Me.fullMirrorRadioButton.Location = New System.Drawing.Point(6, 88)
        Me.fullMirrorRadioButton.Name = "fullMirrorRadioButton"
        Me.fullMirrorRadioButton.Size = New System.Drawing.Size(70, 17)
        Me.fullMirrorRadioButton.TabIndex = 6
        Me.fullMirrorRadioButton.TabStop = True
        Me.fullMirrorRadioButton.Text = "Full Mirror"
        Me.fullMirrorRadioButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.Label9.Location = New System.Drawing.Point(73, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 11)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "(Source To Destination and Vice Versa)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.Label8.Location = New System.Drawing.Point(73, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(178, 11)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "(Keep Files Not in Source On Destination)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.Label1.Location = New System.Drawing.Point(73, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 11)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "(Delete Files Not in Source On Destination)"
        '
        'halfMirrorRadioButton
        '
        Me.halfMirrorRadioButton.AutoSize = True
        Me.halfMirrorRadioButton.Location = New System.Drawing.Point(6, 42)
        Me.halfMirrorRadioButton.Name = "halfMirrorRadioButton"
        Me.halfMirrorRadioButton.Size = New System.Drawing.Size(73, 17)
        Me.halfMirrorRadioButton.TabIndex = 2
        Me.halfMirrorRadioButton.Text = "Half Mirror"
        Me.halfMirrorRadioButton.UseVisualStyleBackColor = True
        '
        'twoWayRadioButton
        '
        Me.twoWayRadioButton.AutoSize = True
        Me.twoWayRadioButton.Location = New System.Drawing.Point(6, 65)
        Me.twoWayRadioButton.Name = "twoWayRadioButton"
        Me.twoWayRadioButton.Size = New System.Drawing.Size(71, 17)
        Me.twoWayRadioButton.TabIndex = 4
        Me.twoWayRadioButton.TabStop = True
        Me.twoWayRadioButton.Text = "Two Way"
        Me.twoWayRadioButton.UseVisualStyleBackColor = True
        '
        'oneWayRadioButton
        '
        Me.oneWayRadioButton.AutoSize = True
        Me.oneWayRadioButton.Checked = True
        Me.oneWayRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.oneWayRadioButton.Name = "oneWayRadioButton"
        Me.oneWayRadioButton.Size = New System.Drawing.Size(70, 17)
        Me.oneWayRadioButton.TabIndex = 0
        Me.oneWayRadioButton.TabStop = True
        Me.oneWayRadioButton.Text = "One Way"
        Me.oneWayRadioButton.UseVisualStyleBackColor = True
        '
        'schGroupBox
        '
        Me.schGroupBox.Controls.Add(Me.scheduleRadioBtn)
        Me.schGroupBox.Controls.Add(Me.userDefinedRadioBtn)
        Me.schGroupBox.Controls.Add(Me.syncFreqTextBox)
        Me.schGroupBox.Controls.Add(Me.rstBtn)
        Me.schGroupBox.Controls.Add(Me.Label4)
        Me.schGroupBox.Controls.Add(Me.syncFreqCombo)
        Me.schGroupBox.Controls.Add(Me.Label5)
        Me.schGroupBox.Controls.Add(Me.Label12)
        Me.schGroupBox.Controls.Add(Me.minCombo)
        Me.schGroupBox.Controls.Add(Me.Label6)
        Me.schGroupBox.Controls.Add(Me.freqCombo)
        Me.schGroupBox.Controls.Add(Me.Label7)
        Me.schGroupBox.Controls.Add(Me.hourCombo)
        Me.schGroupBox.Location = New System.Drawing.Point(8, 82)
        Me.schGroupBox.Name = "schGroupBox"
        Me.schGroupBox.Size = New System.Drawing.Size(260, 203)
        Me.schGroupBox.TabIndex = 1
        Me.schGroupBox.TabStop = False
        Me.schGroupBox.Text = "Schedule"
        '
        'scheduleRadioBtn
        '
        Me.scheduleRadioBtn.AutoSize = True
        Me.scheduleRadioBtn.Checked = True
        Me.scheduleRadioBtn.Enabled = False
        Me.scheduleRadioBtn.Location = New System.Drawing.Point(6, 19)
        Me.scheduleRadioBtn.Name = "scheduleRadioBtn"
        Me.scheduleRadioBtn.Size = New System.Drawing.Size(76, 17)
        Me.scheduleRadioBtn.TabIndex = 0
        Me.scheduleRadioBtn.TabStop = True
        Me.scheduleRadioBtn.Text = "Scheduled"
        Me.scheduleRadioBtn.UseVisualStyleBackColor = True
        '
        'userDefinedRadioBtn
        '
        Me.userDefinedRadioBtn.AutoSize = True
        Me.userDefinedRadioBtn.Enabled = False
        Me.userDefinedRadioBtn.Location = New System.Drawing.Point(6, 107)
        Me.userDefinedRadioBtn.Name = "userDefinedRadioBtn"
        Me.userDefinedRadioBtn.Size = New System.Drawing.Size(73, 17)
        Me.userDefinedRadioBtn.TabIndex = 8
        Me.userDefinedRadioBtn.Text = "Real-Time"
        Me.userDefinedRadioBtn.UseVisualStyleBackColor = True
        '
        'syncFreqTextBox
        '
        Me.syncFreqTextBox.Enabled = False
        Me.syncFreqTextBox.Location = New System.Drawing.Point(94, 130)
        Me.syncFreqTextBox.MaxLength = 7
        Me.syncFreqTextBox.Name = "syncFreqTextBox"
        Me.syncFreqTextBox.Size = New System.Drawing.Size(55, 20)
        Me.syncFreqTextBox.TabIndex = 10
        '
        'rstBtn
        '
        Me.rstBtn.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.rstBtn.Location = New System.Drawing.Point(71, 174)
        Me.rstBtn.Name = "rstBtn"
        Me.rstBtn.Size = New System.Drawing.Size(119, 23)
        Me.rstBtn.TabIndex = 12
        Me.rstBtn.Text = "Reset next sync to now"
        Me.rstBtn.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(157, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Minute"
        '
        'syncFreqCombo
        '
        Me.syncFreqCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.syncFreqCombo.Enabled = False
        Me.syncFreqCombo.FormattingEnabled = True
        Me.syncFreqCombo.Items.AddRange(New Object() {"Minutes", "Hours", "Days"})
        Me.syncFreqCombo.Location = New System.Drawing.Point(156, 130)
        Me.syncFreqCombo.Name = "syncFreqCombo"
        Me.syncFreqCombo.Size = New System.Drawing.Size(73, 21)
        Me.syncFreqCombo.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(114, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Hour"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(27, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Sync Every"
        '
        'minCombo
        '
        Me.minCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.minCombo.FormatString = "N2"
        Me.minCombo.FormattingEnabled = True
        Me.minCombo.ItemHeight = 13
        Me.minCombo.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.minCombo.Location = New System.Drawing.Point(158, 42)
        Me.minCombo.Name = "minCombo"
        Me.minCombo.Size = New System.Drawing.Size(40, 21)
        Me.minCombo.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Frequency:"
        '
        'freqCombo
        '
        Me.freqCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.freqCombo.FormattingEnabled = True
        Me.freqCombo.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly"})
        Me.freqCombo.Location = New System.Drawing.Point(111, 72)
        Me.freqCombo.Name = "freqCombo"
        Me.freqCombo.Size = New System.Drawing.Size(87, 21)
        Me.freqCombo.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Time(24 Hour):"
        '
        'hourCombo
        '
        Me.hourCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hourCombo.FormatString = "N2"
        Me.hourCombo.FormattingEnabled = True
        Me.hourCombo.ItemHeight = 13
        Me.hourCombo.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.hourCombo.Location = New System.Drawing.Point(111, 42)
        Me.hourCombo.Name = "hourCombo"
        Me.hourCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hourCombo.Size = New System.Drawing.Size(40, 21)
        Me.hourCombo.TabIndex = 4
        '
        'schCheck
        '
        Me.schCheck.AutoSize = True
        Me.schCheck.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.schCheck.Location = New System.Drawing.Point(14, 55)
        Me.schCheck.Name = "schCheck"
        Me.schCheck.Size = New System.Drawing.Size(47, 21)
        Me.schCheck.TabIndex = 0
        Me.schCheck.Text = "On"
        Me.schCheck.UseVisualStyleBackColor = True
        '
        'typesGroupBox
        '
        Me.typesGroupBox.Controls.Add(Me.excRadioButton)
        Me.typesGroupBox.Controls.Add(Me.excFileTypeTextbox)
        Me.typesGroupBox.Controls.Add(Me.incRadioButton)
        Me.typesGroupBox.Controls.Add(Me.allRadioButton)
        Me.typesGroupBox.Controls.Add(Me.incFileTypeTextbox)
        Me.typesGroupBox.Location = New System.Drawing.Point(7, 244)
        Me.typesGroupBox.Name = "typesGroupBox"
        Me.typesGroupBox.Size = New System.Drawing.Size(259, 92)
        Me.typesGroupBox.TabIndex = 2
        Me.typesGroupBox.TabStop = False
        Me.typesGroupBox.Text = "File Types (Semicolon separated. Ex: dmp;exe)"
        '
        'excRadioButton
        '
        Me.excRadioButton.AutoSize = True
        Me.excRadioButton.Location = New System.Drawing.Point(6, 67)
        Me.excRadioButton.Name = "excRadioButton"
        Me.excRadioButton.Size = New System.Drawing.Size(66, 17)
        Me.excRadioButton.TabIndex = 3
        Me.excRadioButton.Text = "Exclude:"
        Me.excRadioButton.UseVisualStyleBackColor = True
        '
        'excFileTypeTextbox
        '
        Me.excFileTypeTextbox.Enabled = False
        Me.excFileTypeTextbox.Location = New System.Drawing.Point(75, 64)
        Me.excFileTypeTextbox.Name = "excFileTypeTextbox"
        Me.excFileTypeTextbox.Size = New System.Drawing.Size(176, 20)
        Me.excFileTypeTextbox.TabIndex = 4
        '
        'incRadioButton
        '
        Me.incRadioButton.AutoSize = True
        Me.incRadioButton.Location = New System.Drawing.Point(6, 40)
        Me.incRadioButton.Name = "incRadioButton"
        Me.incRadioButton.Size = New System.Drawing.Size(63, 17)
        Me.incRadioButton.TabIndex = 1
        Me.incRadioButton.Text = "Include:"
        Me.incRadioButton.UseVisualStyleBackColor = True
        '
        'allRadioButton
        '
        Me.allRadioButton.AutoSize = True
        Me.allRadioButton.Checked = True
        Me.allRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.allRadioButton.Name = "allRadioButton"
        Me.allRadioButton.Size = New System.Drawing.Size(36, 17)
        Me.allRadioButton.TabIndex = 0
        Me.allRadioButton.TabStop = True
        Me.allRadioButton.Text = "All"
        Me.allRadioButton.UseVisualStyleBackColor = True
        '
        'incFileTypeTextbox
        '
        Me.incFileTypeTextbox.Enabled = False
        Me.incFileTypeTextbox.Location = New System.Drawing.Point(75, 37)
        Me.incFileTypeTextbox.Name = "incFileTypeTextbox"
        Me.incFileTypeTextbox.Size = New System.Drawing.Size(176, 20)
        Me.incFileTypeTextbox.TabIndex = 2
        '
        'srcDstGroupBox
        '
        Me.srcDstGroupBox.Controls.Add(Me.Label3)
        Me.srcDstGroupBox.Controls.Add(Me.Label2)
        Me.srcDstGroupBox.Controls.Add(Me.dstBtn)
        Me.srcDstGroupBox.Controls.Add(Me.srcBtn)
        Me.srcDstGroupBox.Controls.Add(Me.dstTextBox)
        Me.srcDstGroupBox.Controls.Add(Me.srcTextBox)
        Me.srcDstGroupBox.Location = New System.Drawing.Point(7, 4)
        Me.srcDstGroupBox.Name = "srcDstGroupBox"
        Me.srcDstGroupBox.Size = New System.Drawing.Size(261, 115)
        Me.srcDstGroupBox.TabIndex = 0
        Me.srcDstGroupBox.TabStop = False
        Me.srcDstGroupBox.Text = "Source && Destination Folders"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Destination Folder:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Source Folder:"
        '
        'dstBtn
        '
        Me.dstBtn.BackgroundImage = CType(resources.GetObject("dstBtn.BackgroundImage"), System.Drawing.Image)
        Me.dstBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.dstBtn.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dstBtn.Location = New System.Drawing.Point(231, 81)
        Me.dstBtn.Name = "dstBtn"
        Me.dstBtn.Size = New System.Drawing.Size(28, 28)
        Me.dstBtn.TabIndex = 5
        Me.dstBtn.UseVisualStyleBackColor = True
        '
        'srcBtn
        '
        Me.srcBtn.BackgroundImage = CType(resources.GetObject("srcBtn.BackgroundImage"), System.Drawing.Image)
        Me.srcBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.srcBtn.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.srcBtn.Location = New System.Drawing.Point(231, 31)
        Me.srcBtn.Name = "srcBtn"
        Me.srcBtn.Size = New System.Drawing.Size(28, 28)
        Me.srcBtn.TabIndex = 2
        Me.srcBtn.UseVisualStyleBackColor = True
        '
        'dstTextBox
        '
        Me.dstTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dstTextBox.Location = New System.Drawing.Point(10, 86)
        Me.dstTextBox.Name = "dstTextBox"
        Me.dstTextBox.Size = New System.Drawing.Size(215, 20)
        Me.dstTextBox.TabIndex = 4
        '
        'srcTextBox
        '
        Me.srcTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.srcTextBox.Location = New System.Drawing.Point(10, 36)
        Me.srcTextBox.Name = "srcTextBox"
        Me.srcTextBox.Size = New System.Drawing.Size(215, 20)
        Me.srcTextBox.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(10, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(282, 367)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.srcDstGroupBox)
        Me.TabPage1.Controls.Add(Me.typesGroupBox)
        Me.TabPage1.Controls.Add(Me.dirGroupBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(274, 341)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Main"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.schGroupBox)
        Me.TabPage2.Controls.Add(Me.schCheck)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(274, 341)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Schedule"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(274, 341)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Backup"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.deletedFilesMsg)
        Me.GroupBox2.Controls.Add(Me.deletedChkBox)
        Me.GroupBox2.Controls.Add(Me.deletedTextBox)
        Me.GroupBox2.Controls.Add(Me.deletedBtn)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 195)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(259, 93)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Deleted Files Location"
        '
        'deletedFilesMsg
        '
        Me.deletedFilesMsg.AutoSize = True
        Me.deletedFilesMsg.Location = New System.Drawing.Point(19, 33)
        Me.deletedFilesMsg.Name = "deletedFilesMsg"
        Me.deletedFilesMsg.Size = New System.Drawing.Size(221, 26)
        Me.deletedFilesMsg.TabIndex = 3
        Me.deletedFilesMsg.Text = "Half mirror or full mirror sync must be selected " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for deletion backup"
        Me.deletedFilesMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.deletedFilesMsg.Visible = False
        '
        'deletedChkBox
        '
        Me.deletedChkBox.AutoSize = True
        Me.deletedChkBox.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.deletedChkBox.Location = New System.Drawing.Point(6, 33)
        Me.deletedChkBox.Name = "deletedChkBox"
        Me.deletedChkBox.Size = New System.Drawing.Size(132, 16)
        Me.deletedChkBox.TabIndex = 0
        Me.deletedChkBox.Text = "Backup Deleted Files to:"
        Me.deletedChkBox.UseVisualStyleBackColor = True
        '
        'deletedTextBox
        '
        Me.deletedTextBox.Enabled = False
        Me.deletedTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.deletedTextBox.Location = New System.Drawing.Point(12, 51)
        Me.deletedTextBox.Name = "deletedTextBox"
        Me.deletedTextBox.Size = New System.Drawing.Size(207, 20)
        Me.deletedTextBox.TabIndex = 1
        '
        'deletedBtn
        '
        Me.deletedBtn.BackgroundImage = CType(resources.GetObject("deletedBtn.BackgroundImage"), System.Drawing.Image)
        Me.deletedBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.deletedBtn.Enabled = False
        Me.deletedBtn.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.deletedBtn.Location = New System.Drawing.Point(225, 46)
        Me.deletedBtn.Name = "deletedBtn"
        Me.deletedBtn.Size = New System.Drawing.Size(28, 28)
        Me.deletedBtn.TabIndex = 2
        Me.deletedBtn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.overwrittenChkBox)
        Me.GroupBox1.Controls.Add(Me.overwrittenTextBox)
        Me.GroupBox1.Controls.Add(Me.overwrittenBtn)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 93)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Overwritten Files Location"
        '
        'overwrittenChkBox
        '
        Me.overwrittenChkBox.AutoSize = True
        Me.overwrittenChkBox.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.overwrittenChkBox.Location = New System.Drawing.Point(6, 33)
        Me.overwrittenChkBox.Name = "overwrittenChkBox"
        Me.overwrittenChkBox.Size = New System.Drawing.Size(153, 16)
        Me.overwrittenChkBox.TabIndex = 0
        Me.overwrittenChkBox.Text = "Backup Overwritten Files to:"
        Me.overwrittenChkBox.UseVisualStyleBackColor = True
        '
        'overwrittenTextBox
        '
        Me.overwrittenTextBox.Enabled = False
        Me.overwrittenTextBox.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.overwrittenTextBox.Location = New System.Drawing.Point(12, 51)
        Me.overwrittenTextBox.Name = "overwrittenTextBox"
        Me.overwrittenTextBox.Size = New System.Drawing.Size(207, 20)
        Me.overwrittenTextBox.TabIndex = 1
        '
        'overwrittenBtn
        '
        Me.overwrittenBtn.BackgroundImage = CType(resources.GetObject("overwrittenBtn.BackgroundImage"), System.Drawing.Image)
        Me.overwrittenBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.overwrittenBtn.Enabled = False
        Me.overwrittenBtn.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.overwrittenBtn.Location = New System.Drawing.Point(225, 46)
        Me.overwrittenBtn.Name = "overwrittenBtn"
        Me.overwrittenBtn.Size = New System.Drawing.Size(28, 28)
        Me.overwrittenBtn.TabIndex = 2
        Me.overwrittenBtn.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dstAuthGroupBox)
        Me.TabPage4.Controls.Add(Me.srcAuthGroupBox)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(274, 341)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Authentication"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dstAuthGroupBox
        '
        Me.dstAuthGroupBox.Controls.Add(Me.Label19)
        Me.dstAuthGroupBox.Controls.Add(Me.dstAuthPassword)
        Me.dstAuthGroupBox.Controls.Add(Me.Label20)
        Me.dstAuthGroupBox.Controls.Add(Me.dstAuthUsername)
        Me.dstAuthGroupBox.Controls.Add(Me.dstServiceAuthRadioBtn)
        Me.dstAuthGroupBox.Controls.Add(Me.dstUserAuthRadioBtn)
        Me.dstAuthGroupBox.Location = New System.Drawing.Point(7, 178)
        Me.dstAuthGroupBox.Name = "dstAuthGroupBox"
        Me.dstAuthGroupBox.Size = New System.Drawing.Size(260, 130)
        Me.dstAuthGroupBox.TabIndex = 13
        Me.dstAuthGroupBox.TabStop = False
        Me.dstAuthGroupBox.Text = "Destination,Authentication"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 103)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Password:"
        '
        'dstAuthPassword
        '
        Me.dstAuthPassword.Enabled = False
        Me.dstAuthPassword.Location = New System.Drawing.Point(79, 100)
        Me.dstAuthPassword.Name = "dstAuthPassword"
        Me.dstAuthPassword.Size = New System.Drawing.Size(154, 20)
        Me.dstAuthPassword.TabIndex = 11
        Me.dstAuthPassword.UseSystemPasswordChar = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Username:"
        '
        'dstAuthUsername
        '
        Me.dstAuthUsername.Enabled = False
        Me.dstAuthUsername.Location = New System.Drawing.Point(79, 74)
        Me.dstAuthUsername.Name = "dstAuthUsername"
        Me.dstAuthUsername.Size = New System.Drawing.Size(154, 20)
        Me.dstAuthUsername.TabIndex = 9
        '
        'dstServiceAuthRadioBtn
        '
        Me.dstServiceAuthRadioBtn.AutoSize = True
        Me.dstServiceAuthRadioBtn.Checked = True
        Me.dstServiceAuthRadioBtn.Enabled = False
        Me.dstServiceAuthRadioBtn.Location = New System.Drawing.Point(6, 19)
        Me.dstServiceAuthRadioBtn.Name = "dstServiceAuthRadioBtn"
        Me.dstServiceAuthRadioBtn.Size = New System.Drawing.Size(104, 17)
        Me.dstServiceAuthRadioBtn.TabIndex = 0
        Me.dstServiceAuthRadioBtn.TabStop = True
        Me.dstServiceAuthRadioBtn.Text = "Service Account"
        Me.dstServiceAuthRadioBtn.UseVisualStyleBackColor = True
        '
        'dstUserAuthRadioBtn
        '
        Me.dstUserAuthRadioBtn.AutoSize = True
        Me.dstUserAuthRadioBtn.Enabled = False
        Me.dstUserAuthRadioBtn.Location = New System.Drawing.Point(6, 48)
        Me.dstUserAuthRadioBtn.Name = "dstUserAuthRadioBtn"
        Me.dstUserAuthRadioBtn.Size = New System.Drawing.Size(130, 17)
        Me.dstUserAuthRadioBtn.TabIndex = 8
        Me.dstUserAuthRadioBtn.Text = "User Defined Account"
        Me.dstUserAuthRadioBtn.UseVisualStyleBackColor = True
        '
        'srcAuthGroupBox
        '
        Me.srcAuthGroupBox.Controls.Add(Me.authPasswordLb)
        Me.srcAuthGroupBox.Controls.Add(Me.srcAuthPassword)
        Me.srcAuthGroupBox.Controls.Add(Me.authUsernameLb)
        Me.srcAuthGroupBox.Controls.Add(Me.srcAuthUsername)
        Me.srcAuthGroupBox.Controls.Add(Me.srcServiceAuthRadioBtn)
        Me.srcAuthGroupBox.Controls.Add(Me.srcUserAuthRadioBtn)
        Me.srcAuthGroupBox.Location = New System.Drawing.Point(8, 32)
        Me.srcAuthGroupBox.Name = "srcAuthGroupBox"
        Me.srcAuthGroupBox.Size = New System.Drawing.Size(260, 130)
        Me.srcAuthGroupBox.TabIndex = 2
        Me.srcAuthGroupBox.TabStop = False
        Me.srcAuthGroupBox.Text = "Source Authentication"
        '
        'authPasswordLb
        '
        Me.authPasswordLb.AutoSize = True
        Me.authPasswordLb.Location = New System.Drawing.Point(15, 103)
        Me.authPasswordLb.Name = "authPasswordLb"
        Me.authPasswordLb.Size = New System.Drawing.Size(56, 13)
        Me.authPasswordLb.TabIndex = 12
        Me.authPasswordLb.Text = "Password:"
        '
        'srcAuthPassword
        '
        Me.srcAuthPassword.Enabled = False
        Me.srcAuthPassword.Location = New System.Drawing.Point(79, 100)
        Me.srcAuthPassword.Name = "srcAuthPassword"
        Me.srcAuthPassword.Size = New System.Drawing.Size(154, 20)
        Me.srcAuthPassword.TabIndex = 11
        Me.srcAuthPassword.UseSystemPasswordChar = True
        '
        'authUsernameLb
        '
        Me.authUsernameLb.AutoSize = True
        Me.authUsernameLb.Location = New System.Drawing.Point(15, 77)
        Me.authUsernameLb.Name = "authUsernameLb"
        Me.authUsernameLb.Size = New System.Drawing.Size(58, 13)
        Me.authUsernameLb.TabIndex = 10
        Me.authUsernameLb.Text = "Username:"
        '
        'srcAuthUsername
        '
        Me.srcAuthUsername.Enabled = False
        Me.srcAuthUsername.Location = New System.Drawing.Point(79, 74)
        Me.srcAuthUsername.Name = "srcAuthUsername"
        Me.srcAuthUsername.Size = New System.Drawing.Size(154, 20)
        Me.srcAuthUsername.TabIndex = 9
        '
        'srcServiceAuthRadioBtn
        '
        Me.srcServiceAuthRadioBtn.AutoSize = True
        Me.srcServiceAuthRadioBtn.Checked = True
        Me.srcServiceAuthRadioBtn.Enabled = False
        Me.srcServiceAuthRadioBtn.Location = New System.Drawing.Point(6, 19)
        Me.srcServiceAuthRadioBtn.Name = "srcServiceAuthRadioBtn"
        Me.srcServiceAuthRadioBtn.Size = New System.Drawing.Size(104, 17)
        Me.srcServiceAuthRadioBtn.TabIndex = 0
        Me.srcServiceAuthRadioBtn.TabStop = True
        Me.srcServiceAuthRadioBtn.Text = "Service Account"
        Me.srcServiceAuthRadioBtn.UseVisualStyleBackColor = True
        '
        'srcUserAuthRadioBtn
        '
        Me.srcUserAuthRadioBtn.AutoSize = True
        Me.srcUserAuthRadioBtn.Enabled = False
        Me.srcUserAuthRadioBtn.Location = New System.Drawing.Point(6, 48)
        Me.srcUserAuthRadioBtn.Name = "srcUserAuthRadioBtn"
        Me.srcUserAuthRadioBtn.Size = New System.Drawing.Size(130, 17)
        Me.srcUserAuthRadioBtn.TabIndex = 8
        Me.srcUserAuthRadioBtn.Text = "User Defined Account"
        Me.srcUserAuthRadioBtn.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Destination Folder:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Source Folder:"
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Button1.Location = New System.Drawing.Point(231, 81)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 28)
        Me.Button1.TabIndex = 3
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Button2.Location = New System.Drawing.Point(231, 31)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 28)
        Me.Button2.TabIndex = 1
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.TextBox1.Location = New System.Drawing.Point(10, 86)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(215, 20)
        Me.TextBox1.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.TextBox2.Location = New System.Drawing.Point(10, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(215, 20)
        Me.TextBox2.TabIndex = 0
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Enabled = False
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Scheduled"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Enabled = False
        Me.RadioButton2.Location = New System.Drawing.Point(6, 107)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.Text = "Real-Time"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(94, 130)
        Me.TextBox3.MaxLength = 7
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(55, 20)
        Me.TextBox3.TabIndex = 10
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.Button3.Location = New System.Drawing.Point(71, 174)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Reset next sync to now"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(157, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Minute"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Minutes", "Hours", "Days"})
        Me.ComboBox1.Location = New System.Drawing.Point(156, 130)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(73, 21)
        Me.ComboBox1.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(114, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Hour"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 133)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Sync Every"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormatString = "N2"
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.ItemHeight = 13
        Me.ComboBox2.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.ComboBox2.Location = New System.Drawing.Point(158, 42)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(40, 21)
        Me.ComboBox2.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(27, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Frequency:"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Daily", "Weekly", "Monthly"})
        Me.ComboBox3.Location = New System.Drawing.Point(111, 72)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(87, 21)
        Me.ComboBox3.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(27, 45)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Time(24 Hour):"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormatString = "N2"
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.ItemHeight = 13
        Me.ComboBox4.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.ComboBox4.Location = New System.Drawing.Point(111, 42)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(40, 21)
        Me.ComboBox4.TabIndex = 4
        '
        'slotDialog
        '
        Me.AcceptButton = Me.okBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.cancelBtn
        Me.ClientSize = New System.Drawing.Size(300, 412)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.okBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "slotDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Slot Browser"
        Me.dirGroupBox.ResumeLayout(False)
        Me.dirGroupBox.PerformLayout()
        Me.schGroupBox.ResumeLayout(False)
        Me.schGroupBox.PerformLayout()
        Me.typesGroupBox.ResumeLayout(False)
        Me.typesGroupBox.PerformLayout()
        Me.srcDstGroupBox.ResumeLayout(False)
        Me.srcDstGroupBox.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.dstAuthGroupBox.ResumeLayout(False)
        Me.dstAuthGroupBox.PerformLayout()
        Me.srcAuthGroupBox.ResumeLayout(False)
        Me.srcAuthGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
