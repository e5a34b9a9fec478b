''' <summary>Start-up from the settings, font, topmost, layout, clipboard and Form4.</summary>
Public Class WindowTests
    Inherits FormTestBase

    <Fact>
    Public Sub TheWindowStartsAsItWasLeftAndReadsThePathBoxAgain()
        ' Every setting is written before Open, since Form1 reads them as it starts.
        Dim path = IO.Path.Combine(Folder, "last.txt")
        IO.File.WriteAllText(path, "last text")
        Settings.filename = path
        Settings.FX = 20
        Settings.FW = 900
        Settings.None = False
        Settings.Capital = True
        Settings.Paterns = "b+" & vbLf & "a+"
        Settings.Combo2Index = 2
        Settings.MeTopMost = True
        Settings.MaxTimeOut = 10
        Settings.font = New Font(FontFamily.GenericMonospace, 11)
        Dim form = Open()
        Assert.Equal("last text", form.TextBox1.Text)
        Assert.Equal(path, form.ToolStripTextBox1.Text)
        Assert.Equal({20, 900}, {form.Left, form.Width})
        ' None false and Capital true leave only ToolStripMenuItem4 checked.
        Assert.Equal({False, True}, {form.ToolStripMenuItem1.Checked, form.ToolStripMenuItem4.Checked})
        ' Paterns is split on line feeds in order, and the first pattern goes into the box.
        Assert.Equal({"b+", "a+"}, form.ComboBox1.Items.Cast(Of String))
        Assert.Equal("b+", form.ComboBox1.Text)
        ' Index 2 of ComboBox2 is shift-jis.
        Assert.Equal("shift-jis", form.ComboBox2.Text)
        Assert.True(form.TopMost)
        Assert.Equal(Color.Yellow, form.ToolStripButton5.BackColor)
        ' MaxTimeOut 10 checks MsecToolStripMenuItem1.
        Assert.True(form.MsecToolStripMenuItem1.Checked)
        Assert.Equal(11, form.TextBox1.Font.Size)
    End Sub

    <Fact>
    Public Sub TheFontChosenGoesToTheTextAreasAndIsKept()
        Dim form = Open()
        ' The font is set before the click so that OK in the Font dialog gives size 11, which goes
        ' to both text areas and is kept.
        Settings.font = New Font(FontFamily.GenericSansSerif, 11)
        Answer("Font", "OK")
        form.ToolStripButton2.PerformClick()
        Assert.Equal({11.0F, 11.0F}, {form.TextBox1.Font.Size, form.TextBox3.Font.Size})
        Assert.Equal(11, Settings.font.Size)
    End Sub

    <Fact>
    Public Sub TopmostTogglesTurnsYellowAndIsKept()
        Dim form = Open()
        form.ToolStripButton5.PerformClick()
        Assert.True(form.TopMost)
        Assert.Equal(Color.Yellow, form.ToolStripButton5.BackColor)
        Assert.True(Settings.MeTopMost)
        form.ToolStripButton5.PerformClick()
        Assert.False(form.TopMost)
        Assert.False(Settings.MeTopMost)
    End Sub

    <Fact>
    Public Sub ResizingLaysTheControlsOutAgain()
        Dim form = Open()
        ' Even before any resize, the path box is more than 100 pixels wide.
        Assert.True(form.ToolStripTextBox1.Bounds.Width > 100)
        form.Width = 1000
        Application.DoEvents()
        Dim text1Width = Settings.Text1Width
        Assert.Equal(text1Width, form.TextBox1.Width)
        ' TextBox1 keeps Text1Width, and TextBox3 starts 9 pixels to its right and ends 36 pixels
        ' short of the form width. With width 1000 and Text1Width w, TextBox3 is at w + 9 and 964
        ' - w wide.
        Assert.Equal({text1Width + 9, 1000 - 36 - text1Width}, {form.TextBox3.Left, form.TextBox3.Width})
        Assert.Equal(1000, Settings.FW)
        ' The path box also grows with the form.
        Assert.True(form.ToolStripTextBox1.Bounds.Width > 300)
    End Sub

    <Fact>
    Public Sub CopiedTextIsMatchedExplainedOrLoadedAsChosen()
        Dim form = Open()
        form.TextBox1.Text = "x123"
        ' CheckBox1 turns clipboard watching on, and the radio buttons pick what copied text does:
        ' RadioButton2 matches it, RadioButton3 explains it, and RadioButton1 reads it as a page.
        form.CheckBox1.Checked = True
        form.RadioButton2.Checked = True
        Clipboard.SetText("\d+")
        ' The copy is noticed through the message loop, so the test waits for the result instead
        ' of reading it at once.
        WaitFor(Function() form.TextBox3.Text <> "")
        Assert.Contains("■Match(1)■123", form.TextBox3.Text)
        Assert.Equal("\d+", form.ComboBox1.Text)

        form.RadioButton3.Checked = True
        Clipboard.SetText("a{2,5}")
        WaitFor(Function() form.TextBox3.Text.StartsWith("≪解釈≫"))
        Assert.Contains("2～5 個", form.TextBox3.Text)

        Using server As New PageServer
            Dim url = server.Add("copied", "<p>copied page</p>", "utf-8")
            form.RadioButton1.Checked = True
            Clipboard.SetText(url)
            WaitFor(Function() form.TextBox1.Text.Contains("copied page"))
            Assert.Equal(url, form.ToolStripTextBox1.Text)

            ' With CheckBox1 off, a new copy is ignored; WaitFor(False) just lets the loop run for
            ' the full five seconds before the check.
            form.CheckBox1.Checked = False
            Clipboard.SetText(url & "?again")
            WaitFor(Function() False)
            Assert.Equal(url, form.ToolStripTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub QuickReferenceShowsItsPagesMenuAndKeepsItsPlace()
        ' The three reference pages have to be in the working directory for Form4 to show them.
        For Each page In {"ManualReg.html", "StructureReg.html", "MyRegularExpression.html"}
            Assert.True(IO.File.Exists(page), page)
        Next
        Dim form = Open()
        form.ToolStripButton10.PerformClick()
        ' Exactly one Form4 is open.
        Dim reference = Application.OpenForms.OfType(Of Global.RegularExpression.Form4).Single()
        Assert.Equal("Quick Reference　.NET Framework の正規表現 - クイック リファレンス", reference.Text)
        reference.Button2.PerformClick()
        Assert.Equal("Quick Reference　.NET Framework 正規表現の構文", reference.Text)
        ' The menu item checks itself and sets the title.
        reference.量指定子ToolStripMenuItem.PerformClick()
        Assert.Equal("Quick Reference 量指定子", reference.Text)
        Assert.True(reference.量指定子ToolStripMenuItem.Checked)
        ' Enter in the keyword box, as the system delivers it, with no document to search.
        reference.TextBox1.Text = "量"
        Dim shown As Boolean
        Answer("", "OK", Sub(box) shown = True)
        ' OnKeyDown is protected, so it is called by reflection; the message box it brings up has
        ' an empty title and is answered with OK.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(reference.TextBox1, {New KeyEventArgs(Keys.Enter)})
        Assert.True(shown)
        reference.Button7.PerformClick()
        ' Button7 shows the usage page and unchecks the menu item.
        Assert.Equal("Quick Reference　本アプリの使い方", reference.Text)
        Assert.False(reference.量指定子ToolStripMenuItem.Checked)
        reference.RadioButton2.Checked = True
        reference.Location = New Point(30, 40)
        reference.Close()
        ' Closing keeps the radio choice in hp1 to hp3 and the window's place in F4X and F4Y.
        Assert.Equal({False, True, False}, {Settings.hp1, Settings.hp2, Settings.hp3})
        Assert.Equal({30, 40}, {Settings.F4X, Settings.F4Y})

        ' The next opening restores both the radio choice and the place.
        form.ToolStripButton10.PerformClick()
        reference = Application.OpenForms.OfType(Of Global.RegularExpression.Form4).Single()
        Assert.True(reference.RadioButton2.Checked)
        Assert.Equal(New Point(30, 40), reference.Location)
    End Sub
End Class
