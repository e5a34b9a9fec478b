''' <summary>The pattern list (Button1 to Button4) and plain text find (Button5, Button6).</summary>
Public Class ListTests
    Inherits FormTestBase

    <Fact>
    Public Sub PatternsAreAddedOnceSortedStoredAndRemoved()
        Dim form = Open()
        ' The repeated pattern is the duplicate case, and Button1 adds it only once.
        For Each pattern In {"b{1,2}", "a+", "b{1,2}"}
            form.ComboBox1.Text = pattern
            form.Button1.PerformClick()
        Next
        ' Before sorting is turned on, a new pattern goes to the top: b{1,2} comes first, then a+
        ' goes above it.
        Assert.Equal({"a+", "b{1,2}"}, form.ComboBox1.Items.Cast(Of String))

        ' Button2 turns sorting on and changes its caption to 昇順; after that, new patterns land in
        ' sorted order.
        form.Button2.PerformClick()
        Assert.True(form.ComboBox1.Sorted)
        Assert.Equal("昇順", form.Button2.Text)
        form.ComboBox1.Text = "0"
        form.Button1.PerformClick()
        Assert.Equal({"0", "a+", "b{1,2}"}, form.ComboBox1.Items.Cast(Of String))

        ' Button4 removes the selected item, here a+ at index 1.
        form.ComboBox1.SelectedIndex = 1
        form.Button4.PerformClick()
        Assert.Equal({"0", "b{1,2}"}, form.ComboBox1.Items.Cast(Of String))
        ' Button3 stores the list joined by line feeds.
        form.Button3.PerformClick()
        Assert.Equal("0" & vbLf & "b{1,2}", Settings.Paterns)

        form.Close()
        ' A new Form1 reads both the list and the sort choice back from the settings.
        Dim next_ = Open()
        Assert.Equal({"0", "b{1,2}"}, next_.ComboBox1.Items.Cast(Of String))
        Assert.Equal("昇順", next_.Button2.Text)
    End Sub

    <Fact>
    Public Sub FindSelectsEachHitInTurnAndEndsAfterTheLast()
        Dim form = Open()
        form.TextBox1.Text = "ab ab x"
        form.ComboBox1.Text = "ab"
        ' Each press selects the next hit, at 0 and then at 3, while Button6 is red and CapKey
        ' holds the word.
        For Each start In {0, 3}
            form.Button5.PerformClick()
            Assert.Equal(start, form.TextBox1.SelectionStart)
            Assert.Equal("ab", form.TextBox1.SelectedText)
            Assert.Equal(Color.Red, form.Button6.BackColor)
        Next
        Assert.Equal("ab", Settings.CapKey)
        ' After the last hit, a press ends the search: Button6 turns back and CapKey is emptied.
        ' The press after that starts again at 0.
        form.Button5.PerformClick()
        Assert.Equal(SystemColors.Info, form.Button6.BackColor)
        Assert.Equal("", Settings.CapKey)
        form.Button5.PerformClick()
        Assert.Equal(0, form.TextBox1.SelectionStart)
    End Sub

    <Fact>
    Public Sub AfterCTheSelectionIsSearched()
        Dim form = Open()
        form.TextBox1.Text = "ab cd ab cd"
        form.ComboBox1.Text = "ab"
        form.Button5.PerformClick()
        ' While the search runs, a new selection does not change the word; only after Button6 ends
        ' the search does Button5 take the selected cd.
        form.TextBox1.Select(3, 2)
        form.Button5.PerformClick()
        Assert.Equal("ab", form.ComboBox1.Text)
        form.Button6.PerformClick()
        Assert.Equal(SystemColors.Info, form.Button6.BackColor)
        form.TextBox1.Select(3, 2)
        form.Button5.PerformClick()
        Assert.Equal("cd", form.ComboBox1.Text)
        Assert.Equal(3, form.TextBox1.SelectionStart)
    End Sub
End Class
