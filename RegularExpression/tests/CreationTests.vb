Imports System.Text.RegularExpressions

''' <summary>Creation (ToolStripButton7) through Form2, after 検索 has found a word.</summary>
Public Class CreationTests
    Inherits FormTestBase

    ''' <summary>
    ''' Caption of the creation window; Answer looks for an open, visible window whose Text equals
    ''' this.
    ''' </summary>
    Private Const Title As String = "正規表現パターンの作成"

    ''' <summary>
    ''' Opens Form1 on a table cell and presses Button5 with the word in ComboBox1, so the word is
    ''' found and selected before the creation window is opened.
    ''' </summary>
    Private Function FindWord(word As String) As Global.RegularExpression.Form1
        Dim form = Open()
        form.TextBox1.Text = "<td>商品A 価格 1,200円</td>"
        form.ComboBox1.Text = word
        form.Button5.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub OkPutsTheCapturePatternAroundTheFoundWordIntoTheComboBoxAndKeepsThePlace()
        Dim form = FindWord("価格")
        Settings.F2X = 120
        Settings.F2Y = 90
        Dim opened As Point
        ' The answer is armed before the click, because its timer has to find the window while the
        ' click has it open.
        Answer(Title, "OK",
               Sub(window)
                   opened = window.Location
                   window.Location = New Point(200, 150)
               End Sub)
        form.ToolStripButton7.PerformClick()
        ' The window opened where F2X and F2Y said, and the place it was moved to was written back
        ' when it closed.
        Assert.Equal(New Point(120, 90), opened)
        Assert.Equal({200, 150}, {Settings.F2X, Settings.F2Y})
        ' With the reset settings both counts are 50 and any character is taken, so there is
        ' .{0,50} on each side of the word.
        Assert.Equal("(.{0,50})価格(.{0,50})", form.ComboBox1.Text)
        Dim found As Match = Regex.Match(form.TextBox1.Text, form.ComboBox1.Text)
        ' Group 1 takes the whole start of the cell, since that is shorter than 50 characters.
        Assert.Equal("<td>商品A ", found.Groups(1).Value)
        Assert.Equal(" 1,200円</td>", found.Groups(2).Value)
    End Sub

    <Fact>
    Public Sub TheWindowMakesThePatternAgainOnEveryOpeningWithTheKeptFields()
        Dim form = FindWord("価格")
        ' Two answers are queued: the first sets 5, 8 and RadioButton2 and presses 作成, and the
        ' second presses OK to return the remade pattern.
        Answer(Title, "作成",
               Sub(window)
                   window.Controls("TextBox6").Text = "5"
                   window.Controls("TextBox7").Text = "8"
                   CType(window.Controls("RadioButton2"), RadioButton).Checked = True
               End Sub)
        Answer(Title, "OK")
        form.ToolStripButton7.PerformClick()
        Assert.Equal("([^<>]{0,5})価格([^<>]{0,8})", form.ComboBox1.Text)
        Assert.Equal({5, 8}, {Settings.CapFront, Settings.CapRear})

        ' Button6 ends the search, so Button5 then takes the selected 1,200 as the new word.
        form.Button6.PerformClick()
        form.TextBox1.Select(form.TextBox1.Text.IndexOf("1,200"), 5)
        form.Button5.PerformClick()
        Answer(Title, "OK")
        form.ToolStripButton7.PerformClick()
        ' The second opening used the kept 5, 8 and tag choice, not the defaults.
        Assert.Equal("([^<>]{0,5})1,200([^<>]{0,8})", form.ComboBox1.Text)
        ' The five characters before 1,200 are A, a space, 価, 格 and a space, and none of them is a
        ' tag bracket.
        Assert.Equal("A 価格 ", Regex.Match(form.TextBox1.Text, form.ComboBox1.Text).Groups(1).Value)
    End Sub

    <Fact>
    Public Sub CancelLeavesThePattern()
        Dim form = FindWord("価格")
        Answer(Title, "キャンセル")
        form.ToolStripButton7.PerformClick()
        ' Cancel returns no pattern, so the found word stays in the box.
        Assert.Equal("価格", form.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub GeneratePatternOpensANewWindowWithTheLine()
        Dim form = Open()
        ' The line is shown as given in the window's TextBox1, and OK returns it unchanged.
        Answer(Title, "OK", Sub(window) Assert.Equal("a(b)c", window.Controls("TextBox1").Text))
        form.GeneratePattern("a(b)c")
        Assert.Equal("a(b)c", form.ComboBox1.Text)
    End Sub
End Class
