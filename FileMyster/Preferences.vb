'Edit > Preferences: date and time formats, tray icon, update check at start-up and toolbar
'style, kept in fmconfig.xml's own elements.
Public Class Preferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These initializers run when the form is constructed, so the boxes show Main's values as they
    ''' were at that moment. The two flags are held in Main as 1 or 0.
    ''' </summary>
    Friend dateFormatBox As New TextBox With {.Text = Main.dateFormat}
    Friend timeFormatBox As New TextBox With {.Text = Main.timeFormat}
    Friend trayBox As New CheckBox With {.Text = "Show tray icon", .AutoSize = True, .Checked = (Main.trayChecked = 1)}
    Friend updateBox As New CheckBox With {.Text = "Check for update at start-up", .AutoSize = True, .Checked = (Main.updateChecked = 1)}
    Friend toolbarStyleBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents okBtn As New Button With {.Text = "OK"}

    Public Sub New()
        Text = "Preferences"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(230, 250)
        toolbarStyleBox.Items.AddRange(New Object() {"Image and text", "Image", "Text"})
        ' Math.Min keeps a stored style inside the three items, so a stored 5 selects index 2,
        ' "Text".
        toolbarStyleBox.SelectedIndex = Math.Min(Main.toolbarStyle, 2)
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        panel.Controls.AddRange(New Control() {New Label With {.Text = "Date format:"}, dateFormatBox, New Label With {.Text = "Time format:"}, timeFormatBox, trayBox, updateBox, New Label With {.Text = "Toolbar style:"}, toolbarStyleBox, okBtn})
        Controls.Add(panel)
        ' With AcceptButton set, pressing Enter in any box runs okBtn_Click.
        AcceptButton = okBtn
    End Sub

    ''' <summary>
    ''' Main's fields are set first and passed to setToolbarStyle and the tray icon, so Main holds
    ''' the new values even when the file is not written.
    ''' </summary>
    Private Sub okBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okBtn.Click
        Main.dateFormat = dateFormatBox.Text
        Main.timeFormat = timeFormatBox.Text
        Main.trayChecked = If(trayBox.Checked, 1, 0)
        Main.updateChecked = If(updateBox.Checked, 1, 0)
        Main.toolbarStyle = toolbarStyleBox.SelectedIndex
        Main.setToolbarStyle(Main.toolbarStyle)
        Main.NotifyIcon1.Visible = trayBox.Checked
        If Main.xmlError <> 1 Then
            Dim doc As New Xml.XmlDocument()
            ' The file is reloaded and saved whole, so its other elements are kept. Each of the
            ' five elements must already exist, since SelectSingleNode returns Nothing for a
            ' missing one.
            doc.Load(Main.path & "\fmconfig.xml")
            doc.SelectSingleNode("/FileMyster/trayicon").InnerText = Main.trayChecked
            doc.SelectSingleNode("/FileMyster/dateformat").InnerText = Main.dateFormat
            doc.SelectSingleNode("/FileMyster/timeformat").InnerText = Main.timeFormat
            doc.SelectSingleNode("/FileMyster/updatecheck").InnerText = Main.updateChecked
            doc.SelectSingleNode("/FileMyster/toolbarstyle").InnerText = Main.toolbarStyle
            doc.Save(Main.path & "\fmconfig.xml")
        End If
        Close()
    End Sub
End Class
