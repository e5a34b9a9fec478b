<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from the default settings and opens Form1 the way the program shows it; the
''' forms it opened are closed afterwards. Tests run one at a time, since they share My.Settings.
''' </summary>
Public MustInherit Class FormTestBase
    Implements IDisposable

    Friend ReadOnly Settings As Global.RegularExpression.My.MySettings = Global.RegularExpression.My.Settings
    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "RegEx7Tests", Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Settings.Reset()
        IO.Directory.CreateDirectory(Folder)
    End Sub

    Friend Function Open() As Global.RegularExpression.Form1
        Dim form As New Global.RegularExpression.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Lets the message loop run until the condition holds or about five seconds pass.</summary>
    Protected Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(5)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Answers the next window with this title, as a user would: fill gets the window, then the
    ''' button captioned accept is clicked. A window that does not open within about five seconds
    ''' is not waited for.
    ''' </summary>
    Protected Shared Sub Answer(title As String, accept As String, Optional fill As Action(Of Form) = Nothing)
        Dim timer As New Timer With {.Interval = 100}
        Dim ticks As Integer = 0
        AddHandler timer.Tick,
            Sub()
                ticks += 1
                Dim window As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
                If window Is Nothing AndAlso ticks < 50 Then Return
                timer.Stop()
                If window Is Nothing Then Return
                If fill IsNot Nothing Then fill(window)
                window.Controls.OfType(Of Button).First(Function(b) b.Text = accept).PerformClick()
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers Mono's file dialog (titled Open or Save As) with this path.</summary>
    Protected Shared Sub AnswerFile(title As String, path As String)
        Answer(title, If(title = "Open", "Open", "Save"),
               Sub(dialog) dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
            form.Dispose()
        Next
        Application.DoEvents()
        IO.Directory.Delete(Folder, True)
    End Sub
End Class
