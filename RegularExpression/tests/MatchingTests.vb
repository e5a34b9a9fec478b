''' <summary>Matching (ToolStripButton1), its bracket check and timeout, the options, and Analysis.</summary>
Public Class MatchingTests
    Inherits FormTestBase

    <Fact>
    Public Sub MatchingListsEveryMatchWithItsGroups()
        Dim form = Open()
        ' Unnamed groups are numbered before named ones, so (\d+) is Group1 and the named group is
        ' listed as year.
        form.TextBox1.Text = "2024-12 and 1999-01"
        form.ComboBox1.Text = "(?<year>\d+)-(\d+)"
        form.ToolStripButton1.PerformClick()
        Assert.StartsWith("■■2件 Match しました■■", form.TextBox3.Text)
        ' Matches are numbered from 1, so the second one is 1999-01.
        Assert.Contains("■Match(2)■1999-01", form.TextBox3.Text)
        Assert.Contains("≪Group1≫01", form.TextBox3.Text)
        Assert.Contains("≪year≫1999", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub MatchingSaysSoWhenNothingMatches()
        Dim form = Open()
        form.TextBox1.Text = "abc"
        form.ComboBox1.Text = "\d"
        form.ToolStripButton1.PerformClick()
        ' With no match, the report is only this line.
        Assert.Equal("×× Match しませんでした××" & vbCrLf, form.TextBox3.Text)
    End Sub

    ''' <summary>
    ''' Each case pairs a pattern with the comment expected before the result. An empty comment
    ''' means the report begins straight with the match count, and a lone &gt; or } is reported as
    ''' one too many.
    ''' </summary>
    <Theory>
    <InlineData("x[(]", "")>
    <InlineData("x[a\]b]", "")>
    <InlineData("a\(b", "")>
    <InlineData("(?<n>a)b", "")>
    <InlineData("a>b", "カッコの数が合いません。" & vbCrLf & "　  > 1個 過多")>
    <InlineData("a{2}}", "カッコの数が合いません。" & vbCrLf & "　  } 1個 過多")>
    <InlineData("[(]", "カッコの数が合いません。" & vbCrLf & " 　  ) 1個 不足" & vbCrLf & " 　  ] 1個 不足")>
    Public Sub UnbalancedBracketsPutTheCheckCommentBeforeTheResult(pattern As String, comment As String)
        Dim form = Open()
        ' The text holds each kind of bracket, so the patterns can also find something in it.
        form.TextBox1.Text = "a>b a(b aab} x( x]"
        form.ComboBox1.Text = pattern
        form.ToolStripButton1.PerformClick()
        If comment = "" Then
            Assert.StartsWith("■■", form.TextBox3.Text)
        Else
            ' A comment comes after a blank line and is closed by a dashed line before the report.
            Assert.StartsWith(vbCrLf & comment & vbCrLf & "-----------------------------" & vbCrLf, form.TextBox3.Text)
        End If
    End Sub

    <Fact>
    Public Sub TimeoutIsChosenKeptAndStopsALongMatch()
        Dim form = Open()
        ' The timeout items exclude each other: MsecToolStripMenuItem5 keeps 100000 in MaxTimeOut
        ' and MsecToolStripMenuItem keeps 1.
        form.MsecToolStripMenuItem5.PerformClick()
        Assert.True(form.MsecToolStripMenuItem5.Checked)
        Assert.Equal(100000, Settings.MaxTimeOut)
        form.MsecToolStripMenuItem.PerformClick()
        Assert.False(form.MsecToolStripMenuItem5.Checked)
        Assert.Equal(1, Settings.MaxTimeOut)
        ' With forty a's and a !, (a+)+$ backtracks through a great many ways of splitting the a's
        ' before it fails, far beyond 1 ms, so the match is stopped.
        form.TextBox1.Text = New String("a"c, 40) & "!"
        form.ComboBox1.Text = "(a+)+$"
        form.ToolStripButton1.PerformClick()
        ' A stopped match leaves no Match line, only the timeout message.
        Assert.DoesNotContain("Match", form.TextBox3.Text)
        Assert.Contains("timed out", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub IgnoreCaseIsUsedAndKeptAndNoneReturnsWhenItIsCleared()
        Dim form = Open()
        form.TextBox1.Text = "ABC"
        form.ComboBox1.Text = "abc"
        ' ToolStripMenuItem4 clears ToolStripMenuItem1 and sets Capital; clicking it again checks
        ' ToolStripMenuItem1 and sets None.
        form.ToolStripMenuItem4.PerformClick()
        Assert.False(form.ToolStripMenuItem1.Checked)
        Assert.True(Settings.Capital)
        form.ToolStripButton1.PerformClick()
        Assert.Contains("■Match(1)■ABC", form.TextBox3.Text)
        form.ToolStripMenuItem4.PerformClick()
        Assert.True(form.ToolStripMenuItem1.Checked)
        Assert.True(Settings.None)
    End Sub

    <Fact>
    Public Sub SinglelineAndMultilineExcludeEachOther()
        Dim form = Open()
        ' ToolStripMenuItem2 and ToolStripMenuItem3 exclude each other, and clicking
        ' ToolStripMenuItem3 a second time leaves only ToolStripMenuItem2 checked.
        form.ToolStripMenuItem2.PerformClick()
        Assert.True(Settings.SingleLine)
        form.ToolStripMenuItem3.PerformClick()
        Assert.Equal({False, True}, {form.ToolStripMenuItem2.Checked, form.ToolStripMenuItem3.Checked})
        form.ToolStripMenuItem3.PerformClick()
        Assert.Equal({True, False}, {form.ToolStripMenuItem2.Checked, form.ToolStripMenuItem3.Checked})
        form.TextBox1.Text = "a" & vbLf & "b"
        form.ComboBox1.Text = "a.b"
        ' With ToolStripMenuItem2 on, the dot in a.b takes the line feed, so there is one match.
        form.ToolStripButton1.PerformClick()
        Assert.StartsWith("■■1件", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub EcmaScriptClearsWhatItCannotBeCombinedWith()
        Dim form = Open()
        ' ToolStripMenuItem9 sets ECMAS and clears ToolStripMenuItem5 and ToolStripMenuItem10, but
        ' keeps ToolStripMenuItem3.
        form.ToolStripMenuItem5.PerformClick()
        form.ToolStripMenuItem10.PerformClick()
        form.ToolStripMenuItem9.PerformClick()
        Assert.Equal({False, True, True, False},
                     {form.ToolStripMenuItem5.Checked, form.ToolStripMenuItem3.Checked, form.ToolStripMenuItem9.Checked, form.ToolStripMenuItem10.Checked})
        Assert.True(Settings.ECMAS)
        form.TextBox1.Text = "été"
        form.ComboBox1.Text = "\w+"
        ' Under ECMAScript, \w takes only ASCII letters, digits and underscore, so in été only t
        ' matches.
        form.ToolStripButton1.PerformClick()
        Assert.StartsWith("■■1件", form.TextBox3.Text)
        Assert.Contains("■Match(1)■t" & vbCrLf, form.TextBox3.Text)
        ' ToolStripMenuItem2 clears ToolStripMenuItem9 as well. After the clicks that follow, the
        ' second match runs without ECMAScript and takes all of été.
        form.ToolStripMenuItem2.PerformClick()
        Assert.False(form.ToolStripMenuItem9.Checked)
        form.ToolStripMenuItem9.PerformClick()
        form.ToolStripMenuItem3.PerformClick()
        Assert.Equal({True, False}, {form.ToolStripMenuItem2.Checked, form.ToolStripMenuItem9.Checked})
        form.ToolStripButton1.PerformClick()
        Assert.StartsWith("■■1件", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub AnInvalidPatternStopsAfterItsMessage()
        Dim form = Open()
        form.TextBox1.Text = "aaa"
        ' a{2,1} has its bounds reversed, so the pattern is refused; the message titled Error is
        ' answered, and nothing more happens.
        form.ComboBox1.Text = "a{2,1}"
        Dim shown As Boolean
        Answer("Error", "OK", Sub(box) shown = True)
        form.ToolStripButton1.PerformClick()
        Assert.True(shown)
        Assert.Equal("", form.TextBox3.Text)
        Assert.False(form.Label4.Visible)
    End Sub

    <Fact>
    Public Sub AnalysisExplainsThePatternWithTheLegendAndModel()
        Dim form = Open()
        form.ComboBox1.Text = "a{2,5}"
        ' ToolStripButton6 explains ComboBox1's pattern with the explanation, the legend and the
        ' model notation, where the count of a{2,5} shows as {x2～5}.
        form.ToolStripButton6.PerformClick()
        Assert.StartsWith("≪解釈≫", form.TextBox3.Text)
        Assert.Contains("2～5 個", form.TextBox3.Text)
        Assert.Contains("モデル表記凡例", form.TextBox3.Text)
        Assert.Contains("{x2～5}", form.TextBox3.Text)
        Assert.Equal("正規表現解釈", form.Label3.Text)
    End Sub

    <Fact>
    Public Sub AnalysisCountsEveryCaptureGroupOfEachPatternAndKeepsItsResult()
        ' Analysis works without the form: StartAnalysis explains Pattren, returns the text and
        ' keeps it in AnalysisResult.
        Dim analysis As New Global.RegularExpression.Analysis With {.Pattren = "(a|b)\1"}
        Dim answer = analysis.StartAnalysis()
        Assert.Contains("<1> 番目のキャプチャ値", answer)
        Assert.Equal(answer, analysis.AnalysisResult)
        ' \1 with no group before it gets no capture value line, so the same instance does not
        ' carry over the group from the earlier pattern.
        analysis.Pattren = "a\1"
        Assert.DoesNotContain("番目のキャプチャ値", analysis.StartAnalysis())
    End Sub
End Class
