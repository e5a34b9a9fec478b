''' <summary>Reading web pages, the encoding choice (ComboBox2) and URL shortcut files.</summary>
Public Class WebTests
    Inherits FormTestBase

    ''' <summary>
    ''' Each test gets its own server, which is closed in Dispose.
    ''' </summary>
    Private ReadOnly server As New PageServer
    ''' <summary>
    ''' The page declares shift_jis and is sent in that encoding, so its Japanese text comes out
    ''' right only when that charset is used.
    ''' </summary>
    Private Const Japanese As String = "<html><head><meta charset=""shift_jis""></head><body>正規表現の価格</body></html>"

    <Fact>
    Public Sub ThePageIsReadAgainAndAgainFromThePathBox()
        Dim url = server.Add("plain", "<html><head><meta charset=""utf-8""></head><body>plain page</body></html>", "utf-8")
        Dim form = Open()
        form.ToolStripTextBox1.Text = url
        ' The box is emptied before each reload, so the text found each time comes from a new
        ' read.
        For i = 1 To 3
            form.TextBox1.Text = ""
            form.ToolStripButton3.PerformClick()
            Assert.Contains("plain page", form.TextBox1.Text)
        Next
        Assert.Equal(url, Settings.filename)
    End Sub

    <Fact>
    Public Sub AUrlLeftInThePathBoxIsReadAtStart()
        ' The URL left in filename goes to the path box at start and is read, with reload enabled.
        Settings.filename = server.Add("plain", "<p>last page</p>", "utf-8")
        Dim form = Open()
        Assert.Contains("last page", form.TextBox1.Text)
        Assert.True(form.ToolStripButton3.Enabled)
    End Sub

    <Fact>
    Public Sub AutoReadsThePageAgainInTheCharsetItDeclares()
        Dim url = server.Add("sjis", Japanese, "shift_jis")
        Dim form = Open()
        form.ToolStripTextBox1.Text = url
        form.WebToolStripMenuItem.PerformClick()
        Assert.Contains("正規表現の価格", form.TextBox1.Text)
        ' There are two requests: the page is read once to find its charset and again in that
        ' charset.
        Assert.Equal(2, server.Requests)
        Assert.True(form.ToolStripButton3.Enabled)
    End Sub

    <Fact>
    Public Sub AFixedEncodingIsUsedAtOnceAndKept()
        Dim url = server.Add("sjis", Japanese, "shift_jis")
        Dim form = Open()
        form.ComboBox2.SelectedIndex = form.ComboBox2.FindStringExact("shift_jis")
        form.ToolStripTextBox1.Text = url
        form.ToolStripButton3.PerformClick()
        Assert.Contains("正規表現の価格", form.TextBox1.Text)
        ' A fixed encoding reads the page in one request, and ComboBox2's index stays in
        ' Combo2Index.
        Assert.Equal(1, server.Requests)
        Assert.Equal(3, Settings.Combo2Index)
    End Sub

    <Fact>
    Public Sub APageThatCannotBeReadSaysSoAndClearsThePathBox()
        Dim form = Open()
        ' A missing page answered with 404 and a page declaring an unknown charset both give the
        ' failure message and empty the path box.
        For Each url In {server.Address & "missing", server.Add("unknown", "<meta charset=""shift"">", "utf-8")}
            form.ToolStripTextBox1.Text = url
            form.ToolStripButton3.PerformClick()
            Assert.Contains("html の読み込みに失敗しました", form.TextBox1.Text)
            Assert.Equal("", form.ToolStripTextBox1.Text)
        Next
    End Sub

    <Fact>
    Public Sub AShortcutIsSavedClearedAndReadBackThroughTheWebMenu()
        Dim url = server.Add("plain", "<html><body>shortcut page</body></html>", "utf-8")
        Dim shortcut = IO.Path.Combine(Folder, "page.URL")
        Dim form = Open()
        form.ToolStripTextBox1.Text = url
        AnswerFile("Save As", shortcut)
        form.ShortcutToolStripMenuItem.PerformClick()
        ' The shortcut file holds the section line and then the URL on a line of its own.
        Assert.Equal({"[InternetShortcut]", url}, IO.File.ReadAllLines(shortcut))

        ' Clearing empties the path box and disables reload.
        form.ClearToolStripMenuItem.PerformClick()
        Assert.Equal("", form.ToolStripTextBox1.Text)
        Assert.False(form.ToolStripButton3.Enabled)

        ' A .URL file chosen from the Web menu puts its URL in the path box and reads the page.
        AnswerFile("Open", shortcut)
        form.WebToolStripMenuItem.PerformClick()
        Assert.Equal(url, form.ToolStripTextBox1.Text)
        Assert.Contains("shortcut page", form.TextBox1.Text)
        Assert.True(form.ToolStripButton3.Enabled)
    End Sub

    ''' <summary>
    ''' Forms are closed first, then the server.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        server.Dispose()
    End Sub
End Class
