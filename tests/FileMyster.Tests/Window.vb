Imports System.IO
Imports System.Windows.Forms

' Drives the FileMyster window as a user does: its default instance, shown, with every message
' box answered.
Public Module Window
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly picks As New Queue(Of String)
    Private WithEvents answerTimer As New Timer With {.Interval = 20}
    Private answered As Form

    Public ReadOnly Property Folder As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/FileMyster"
        End Get
    End Property

    Public Function Open(ParamArray replies() As String) As FileMyster.Main
        Messages.Clear()
        answers.Clear()
        picks.Clear()
        Answer(replies)
        Dim main = FileMyster.My.MyProject.Forms.Main
        main.Show()
        Pump()
        Return main
    End Function

    ' The next message boxes are answered, in order, with these buttons.
    Public Sub Answer(ParamArray replies() As String)
        For Each reply In replies
            answers.Enqueue(reply)
        Next
        answerTimer.Start()
    End Sub

    ' The next file dialog is answered with this file.
    Public Sub Pick(file As String)
        picks.Enqueue(file)
        answerTimer.Start()
    End Sub

    ' When a form of this type opens, it is handed to the action.
    Public Sub OnOpen(Of T As Form)(act As Action(Of T))
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim form = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                   If form Is Nothing Then Return
                                   timer.Stop()
                                   act(form)
                               End Sub
        timer.Start()
    End Sub

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        For Each form As Form In Application.OpenForms
            If form.GetType.Name = "DialogForm" AndAlso picks.Count > 0 Then
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim dialog = form.GetType.GetField("owner", flags).GetValue(form)
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), Control).Text = picks.Dequeue()
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                Return
            End If
            If form.GetType.Name = "MessageBoxForm" AndAlso answers.Count > 0 AndAlso form IsNot answered Then
                answered = form
                Messages.Add(form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
                Dim reply = answers.Dequeue()
                For Each button In form.Controls.OfType(Of Button)
                    If button.Text.Replace("&", "") = reply Then button.PerformClick()
                Next
                Return
            End If
        Next
    End Sub

    ' Runs the window's messages until the condition holds, or for a moment when there is none.
    Public Sub Pump(Optional until As Func(Of Boolean) = Nothing, Optional seconds As Double = 20)
        If until Is Nothing Then
            seconds = 0.3
            until = Function() False
        End If
        Dim ends = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop Until until() OrElse Now > ends
    End Sub

    ' Closes the window, answering the save question, and drops the default instance.
    Public Sub Close(Optional reply As String = "No")
        answers.Clear()
        Answer(reply)
        FileMyster.My.MyProject.Forms.Main.Close()
        Pump()
        FileMyster.My.MyProject.Forms.Main = Nothing
    End Sub
End Module
