''' <summary>Reading and saving files, the pattern file, and drag and drop.</summary>
Public Class FileTests
    Inherits FormTestBase

    ''' <summary>
    ''' Writes a file into this test's own folder, which Dispose deletes, and returns its full path.
    ''' </summary>
    Private Function Page(name As String, text As String) As String
        Dim path = IO.Path.Combine(Folder, name)
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    <Fact>
    Public Sub AFileChosenInTheDialogIsReadIntoTextBox1()
        Dim path = Page("page.html", "<p>file page</p>")
        Dim form = Open()
        ' AnswerFile types the path into the dialog and presses Open, as a user would.
        AnswerFile("Open", path)
        form.HtmlToolStripMenuItem.PerformClick()
        Assert.Equal("<p>file page</p>", form.TextBox1.Text)
        Assert.Equal(path, form.ToolStripTextBox1.Text)
        ' RootPath keeps the folder of the file that was read, not the file itself.
        Assert.Equal(Folder, Settings.RootPath)
    End Sub

    <Fact>
    Public Sub TheTextIsSavedToTheFileChosen()
        Dim path = IO.Path.Combine(Folder, "saved.html")
        Dim form = Open()
        form.TextBox1.Text = "<p>saved</p>"
        AnswerFile("Save As", path)
        form.SaveToolStripMenuItem.PerformClick()
        Assert.Equal("<p>saved</p>", IO.File.ReadAllText(path))
        ' filename keeps the full path the text was saved to.
        Assert.Equal(path, Settings.filename)
    End Sub

    <Fact>
    Public Sub NamedPatternsAreAppendedToThePatternFile()
        Dim patterns = IO.Path.Combine(Folder, "Pattern.txt")
        Dim form = Open()
        form.ComboBox1.Text = "\d+"
        ' Saving twice to the same file shows that each entry is appended rather than replacing
        ' the file.
        For Each name In {"数字", "数字2"}
            ' The name goes into the first TextBox of the naming window before OK is pressed.
            Answer("パターンの指定", "OK", Sub(box) box.Controls.OfType(Of TextBox).First().Text = name)
            AnswerFile("Save As", patterns)
            form.ToolStripButton8.PerformClick()
        Next
        ' Each entry is the name between ≪ and ≫, the pattern, and an empty line; the last line
        ' break is the system's NewLine, which is not always CR LF.
        Dim entry = "≪ {0} ≫" & vbCrLf & "\d+" & vbCrLf & Environment.NewLine
        Assert.Equal(String.Format(entry, "数字") & String.Format(entry, "数字2"), IO.File.ReadAllText(patterns))
        Assert.Equal(Folder, Settings.PtrnPath)
    End Sub

    <Fact>
    Public Sub ThePatternFileChosenIsHandedToXdgOpen()
        Dim patterns = Page("Pattern.txt", "≪ 数字 ≫")
        Dim received = IO.Path.Combine(Folder, "received")
        ' A script named xdg-open, put first on PATH, writes the argument it gets into received,
        ' so the test sees which path ToolStripButton9 hands on.
        Dim opener = Page("xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" > """ & received & """" & vbLf)
        ' The written script cannot run until chmod marks it executable.
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Folder & IO.Path.PathSeparator & path)
        Try
            Dim form = Open()
            AnswerFile("Open", patterns)
            form.ToolStripButton9.PerformClick()
            ' The script runs in its own process; the trailing line feed from echo shows that the
            ' whole path has been written.
            WaitFor(Function() IO.File.Exists(received) AndAlso IO.File.ReadAllText(received).EndsWith(vbLf))
        Finally
            ' PATH is restored even when the wait fails, so later tests find the real commands.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.Equal(patterns & vbLf, IO.File.ReadAllText(received))
    End Sub

    <Fact>
    Public Sub DroppedTextReplacesTheBoxesAndADroppedPathIsRead()
        Dim path = Page("dropped.txt", "dropped file")
        Dim form = Open()
        ' Text dropped onto TextBox1 and ComboBox1 goes into them, while a path dropped onto the
        ' path box is read, and the file's text replaces TextBox1's.
        Drop(form.TextBox1, "dropped text")
        Drop(form.ComboBox1, "\w+")
        Drop(form.ToolStripTextBox1, path)
        Assert.Equal("\w+", form.ComboBox1.Text)
        Assert.Equal(path, form.ToolStripTextBox1.Text)
        Assert.Equal("dropped file", form.TextBox1.Text)
        form.TextBox1.Text = ""
        ' Dropped into an empty box, the text is left exactly as it was dropped.
        Drop(form.TextBox1, "dropped text")
        Assert.Equal("dropped text", form.TextBox1.Text)
    End Sub

    ''' <summary>Delivers a drop of text the way the system does, through IDropTarget.</summary>
    Private Shared Sub Drop(target As IDropTarget, text As String)
        Dim data As New DataObject(DataFormats.Text, text)
        ' The enter event offers Copy with no effect chosen yet; the target has to choose Copy
        ' itself, which the next line checks.
        Dim entering As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        target.OnDragEnter(entering)
        Assert.Equal(DragDropEffects.Copy, entering.Effect)
        ' The drop arrives with Copy already set, as it does after an accepted enter.
        target.OnDragDrop(New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub
End Class
