' Shows regular-expression reference pages in a WebBrowser control and lets the user search the
' displayed page for a keyword, highlighting every match and stepping through the matches. Buttons
' and the radio-button choice saved in settings open three local HTML files, and menu items load
' web pages through WebDisplay, which waits for loading to finish. SearchKeyword walks an mshtml
' text range and stores a bookmark for each match in BMK; the next and previous buttons then move
' between those bookmarks, keeping the current match cyan and the others yellow. Doc, Body and
' objRange are shared by every search routine and are set to Nothing whenever the page changes or
' a new search starts, so a range from an earlier document is not reused. A registry value for
' this process is written on load and removed on close.
Imports mshtml

Public Class Form4
    ''' <summary>
    ''' Read once when the form is created, so the local HTML files are resolved against the working
    ''' directory of that moment, not against where the executable lives.
    ''' </summary>
    Dim stCurrentDir As String = IO.Directory.GetCurrentDirectory
    ''' <summary>
    ''' Set to True before loading a web page or moving back or forward, and to False when one of
    ''' the local pages is opened.
    ''' </summary>
    Dim Gurd As Boolean = False         'ガードフラグ
    ''' <summary>
    ''' Doc, Body and objRange hold the search state of the page currently shown; SearchKeyword
    ''' fills them, and ResetPage, TextBox1_Click and the Enter key handler drop them.
    ''' </summary>
    Dim Doc As mshtml.IHTMLDocument2
    Dim Body As mshtml.IHTMLBodyElement
    Dim objRange As mshtml.IHTMLTxtRange

    ' 複数のもののキーワード検索で使用するもの
    Dim MaxArray As Integer = 20        'ワーク用バッファのサイズ
    ''' <summary>
    ''' Holds one text-range bookmark per match, in page order, from index 0 to numBMK - 1;
    ''' SearchKeyword grows it by 20 slots whenever it fills.
    ''' </summary>
    Dim BMK(MaxArray - 1) As String     'ブックマークワークバッファ
    ''' <summary>
    ''' Zero means no search result is held, and the next and previous buttons then start a fresh
    ''' search instead of moving.
    ''' </summary>
    Dim numBMK As Integer = 0           'ブックマークバッファ内のデータ数
    ''' <summary>
    ''' Index of the match shown in cyan; the next and previous buttons wrap it around within 0 to
    ''' numBMK - 1.
    ''' </summary>
    Dim dspBMK As Integer = 0           'ブックマークバッファ内の設定位置
    Dim K As Integer                    'ブックマークバッファのカウント
    ''' <summary>
    ''' Remembers the last searched word so ClearBackColor can find and repaint its highlights
    ''' before the next search.
    ''' </summary>
    Dim PreWord As String = ""          '一時記憶
    ''' <summary>
    ''' CreateSubKey opens the key under the current user, creating it if needed, as soon as the
    ''' form is constructed; it stays open until FormClosing closes it.
    ''' </summary>
    Private regkey As Microsoft.Win32.RegistryKey =
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(FEATURE_BROWSER_EMULATION)
    Private Const FEATURE_BROWSER_EMULATION As String =
        "Software\Microsoft\Internet Explorer\Main\FeatureControl\" &
        "FEATURE_BROWSER_EMULATION"
    ''' <summary>
    ''' The value name under the registry key is this process's executable name, so the setting
    ''' applies only to this program.
    ''' </summary>
    Private process_name As String =
        System.Diagnostics.Process.GetCurrentProcess().ProcessName & ".exe"
    ''' <summary>
    ''' WebBrowserの初期設定
    ''' </summary>
    ''' 
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Restores the window position saved by FormClosing.
        Me.Location = New Point(My.Settings.F4X, My.Settings.F4Y)
        ' Writes a DWORD for this process under the browser-emulation key, which selects the
        ' rendering mode the WebBrowser control uses for this program; FormClosing removes it
        ' again.
        regkey.SetValue(process_name, 11001, Microsoft.Win32.RegistryValueKind.DWord)
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False '右クリックメニュー
        Me.WebBrowser1.ScriptErrorsSuppressed = True   'エラーメッセージを表示しない
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False '標準のショートカットキー
        Me.WebBrowser1.AllowWebBrowserDrop = False     'URL をドロップ
        Me.WebBrowser1.AllowNavigation = True          '別のページに移動
        ' The picture box is the loading cover that WebDisplay brings to the front; it starts
        ' behind the browser.
        PictureBox1.SendToBack()
        ' At most one of these settings is expected to be True; if none is, no page is loaded on
        ' start.
        RadioButton1.Checked = My.Settings.hp1
        RadioButton2.Checked = My.Settings.hp2
        RadioButton3.Checked = My.Settings.hp3
        If RadioButton1.Checked Then
            Me.WebBrowser1.Navigate("file:///" & stCurrentDir & "\ManualReg.html")
        ElseIf RadioButton2.Checked Then
            Me.WebBrowser1.Navigate("file:///" & stCurrentDir & "\StructureReg.html")
        ElseIf RadioButton3.Checked Then
            Me.WebBrowser1.Navigate("file:///" & stCurrentDir & "\MyRegularExpression.html")
        End If
        ' This prompt sits in the search box until TextBox1_Click clears it.
        TextBox1.Text = "検索キーワードを入力してください"
    End Sub

    Private Sub Form4_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' DeleteValue throws if the value is already gone; the empty Catch lets the window
            ' position and page choice below still be stored.
            regkey.DeleteValue(process_name)
            regkey.Close()
        Catch ex As Exception

        End Try
        My.Settings.F4X = Me.Location.X
        My.Settings.F4Y = Me.Location.Y
        My.Settings.hp1 = RadioButton1.Checked
        My.Settings.hp2 = RadioButton2.Checked
        My.Settings.hp3 = RadioButton3.Checked
        ' The COM references to the page's document are dropped so nothing keeps the old document
        ' alive after the form closes.
        objRange = Nothing
        Body = Nothing
        Doc = Nothing
    End Sub

    ''' <summary>
    ''' 既定のWebページ設定
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' ResetPage runs before navigating because any range and bookmarks belong to the page
        ' about to be replaced.
        ResetPage()
        ClearCheck()
        ' Local pages are opened with a plain Navigate, without WebDisplay's wait or loading
        ' cover.
        Me.WebBrowser1.Navigate("file:///" & stCurrentDir & "\ManualReg.html")
        Me.Text = "Quick Reference　.NET Framework の正規表現 - クイック リファレンス"
        Gurd = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ResetPage()
        ClearCheck()
        Me.WebBrowser1.Navigate("file:///" & stCurrentDir & "\StructureReg.html")
        Me.Text = "Quick Reference　.NET Framework 正規表現の構文"
        Gurd = False
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ResetPage()
        ClearCheck()
        Me.WebBrowser1.Navigate("file:///" & stCurrentDir & "\MyRegularExpression.html")
        Me.Text = "Quick Reference　本アプリの使い方"
        Gurd = False
    End Sub

    ''' <summary>
    ''' メニューのチェックをクリアする
    ''' </summary>
    Private Sub ClearCheck()
        正規表現言語要素ToolStripMenuItem.Checked = False
        文字のエスケープToolStripMenuItem.Checked = False
        文字クラスToolStripMenuItem.Checked = False
        正規表現のアンカーToolStripMenuItem.Checked = False
        グループ化構成体ToolStripMenuItem.Checked = False
        量指定子ToolStripMenuItem.Checked = False
        前方参照構成体ToolStripMenuItem.Checked = False
        代替構成体ToolStripMenuItem.Checked = False
        置換ToolStripMenuItem.Checked = False
        正規表現のオプションToolStripMenuItem.Checked = False
        その他の構成体ToolStripMenuItem.Checked = False
        正規表現のオブジェクトモデルToolStripMenuItem.Checked = False
        正規表現の動作の詳細ToolStripMenuItem.Checked = False
        ' Every menu handler calls ClearCheck and then checks its own item, so at most one of
        ' these fourteen items shows a check mark.
        NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Webページを表示する
    ''' </summary>
    ''' <param name="URL">アクセスするURL</param>
    Private Sub WebDisplay(ByVal URL As String)
        ' The picture box covers the browser while the page loads and is sent back once the wait
        ' ends.
        PictureBox1.BringToFront()
        WebBrowser1.Navigate(URL)
        Dim ContLoop As Integer = 0
        ' Polls every 50 ms while pumping window messages with DoEvents so the control can keep
        ' loading; after 101 polls, about five seconds, it stops waiting even if the page is not
        ' complete.
        Do While Not (WebBrowser1.ReadyState = WebBrowserReadyState.Complete) Or WebBrowser1.IsBusy = True
            Application.DoEvents()
            System.Threading.Thread.Sleep(50)
            ContLoop += 1
            If ContLoop > 100 Then
                Exit Do
            End If
        Loop
        PictureBox1.SendToBack()
    End Sub

    ''' <summary>
    ''' 正規表現言語要素のページ表示
    ''' </summary>
    Private Sub 正規表現言語要素ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 正規表現言語要素ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        ' WebDisplay blocks until the page finishes loading or the wait times out, and only then
        ' are the title and menu check updated.
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/az24scfc(v=vs.100).aspx")
        Me.Text = "Quick Reference 正規表現言語要素"
        ClearCheck()
        正規表現言語要素ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 文字のエスケープ
    ''' </summary>
    Private Sub 文字のエスケープToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 文字のエスケープToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/4edbef7e%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 文字のエスケープ"
        ClearCheck()
        文字のエスケープToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 文字クラス
    ''' </summary>
    Private Sub 文字クラスToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 文字クラスToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/20bw873z%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 文字クラス"
        ClearCheck()
        文字クラスToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 正規表現のアンカー
    ''' </summary>
    Private Sub 正規表現のアンカーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 正規表現のアンカーToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/h5181w5w%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 正規表現のアンカー"
        ClearCheck()
        正規表現のアンカーToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' グループ化構成体
    ''' </summary>
    Private Sub グループ化構成体ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles グループ化構成体ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/bs2twtah%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference グループ化構成体"
        ClearCheck()
        グループ化構成体ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 量指定子
    ''' </summary>
    Private Sub 量指定子ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 量指定子ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/3206d374%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 量指定子"
        ClearCheck()
        量指定子ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 前方参照構成体
    ''' </summary>
    Private Sub 前方参照構成体ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 前方参照構成体ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/thwdfzxy%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 前方参照構成体"
        ClearCheck()
        前方参照構成体ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 代替構成体
    ''' </summary>
    Private Sub 代替構成体ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 代替構成体ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/36xybswe%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 代替構成体"
        ClearCheck()
        代替構成体ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 置換
    ''' </summary>
    Private Sub 置換ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 置換ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/ewy2t5e0%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 置換"
        ClearCheck()
        置換ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 正規表現のオプション
    ''' </summary>
    Private Sub 正規表現のオプションToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 正規表現のオプションToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/yd1hzczs%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 正規表現のオプション"
        ClearCheck()
        正規表現のオプションToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' その他の構成体
    ''' </summary>
    Private Sub その他の構成体ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles その他の構成体ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/x044wc7s%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference その他の構成体"
        ClearCheck()
        その他の構成体ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 正規表現のオブジェクトモデル
    ''' </summary>
    Private Sub 正規表現のオブジェクトモデルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 正規表現のオブジェクトモデルToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/30wbz966%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 正規表現のオブジェクトモデル"
        ClearCheck()
        正規表現のオブジェクトモデルToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' 正規表現の動作の詳細
    ''' </summary>
    Private Sub 正規表現の動作の詳細ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 正規表現の動作の詳細ToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/e347654k%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference 正規表現の動作の詳細"
        ClearCheck()
        正規表現の動作の詳細ToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' .NETFrameworkでの正規表現に関するベストプラクティス
    ''' </summary>
    Private Sub NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebDisplay("https://msdn.microsoft.com/ja-jp/library/gg578045%28v=vs.100%29.aspx")
        Me.Text = "Quick Reference .NETFrameworkでの正規表現に関するベストプラクティス"
        ClearCheck()
        ' Same pattern as every other reference-page menu item: reset search state, load and wait,
        ' set the title, then check only this item.
        NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Webページを戻る
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Going back changes the document, so the search state is cleared first; the call does not
        ' wait for the previous page to load.
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebBrowser1.GoBack()
    End Sub

    ''' <summary>
    ''' Webページを進む
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ResetPage()
        Gurd = True         'ガード用　予期しない別のページへいかないため
        WebBrowser1.GoForward()
    End Sub

    ''' <summary>
    ''' 検索画面の初期化
    ''' </summary>
    Private Sub ResetPage()
        ' Blanking the text box also removes the start-up prompt so the user can type a keyword.
        TextBox1.Text = ""
        TextBox1.BackColor = Color.White

        objRange = Nothing
        Body = Nothing
        Doc = Nothing
    End Sub

    ''' <summary>
    ''' internetExplorerXを複数検索用に初期化したとき、
    ''' そのためにオブジェクトも初期化
    ''' </summary>
    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        ' When a search is active, a fresh range over the whole body is painted white, removing
        ' every yellow and cyan highlight at once before the state is dropped.
        TextBox1.Text = ""
        TextBox1.BackColor = Color.White
        If objRange IsNot Nothing Then
            objRange = Body.createTextRange
            objRange.execCommand("BackColor", False, "White")
        End If
        objRange = Nothing
        Body = Nothing
        Doc = Nothing


    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The previous word's highlights are cleared first, then the state is reset so
            ' SearchKeyword creates a new range over the whole body rather than continuing after
            ' the last match.
            ClearBackColor()
            numBMK = 0
            objRange = Nothing
            Body = Nothing
            Doc = Nothing
            SearchKeyword()
        End If
    End Sub

    ''' <summary>
    ''' キーワード検索で次に検索する場所
    ''' </summary>
    ''' 
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        'キーワード検索の文字が入っていない時
        If Me.TextBox1.Text = "" Then
            ' Both guards mean Next does nothing until a search has been run with Enter, since
            ' ResetPage and TextBox1_Click set objRange to Nothing.
            Exit Sub
        End If

        'WebBrowserの一部データが入っていない時
        If objRange Is Nothing Then
            Exit Sub
        End If

        Try
            If numBMK = 0 Then
                SearchKeyword()
                Exit Sub
            End If

            '検索済みのキーワードの色を元に戻す
            objRange.execCommand("BackColor", False, "Yellow")

            ' Example with three matches: dspBMK 2 becomes 3, which equals numBMK, so it wraps to
            ' 0 and the range jumps back to the first bookmark.
            dspBMK += 1
            If dspBMK >= numBMK Then
                dspBMK = 0
                objRange.moveToBookmark(BMK(dspBMK))
                ' //ブックマークの場所に持っていきます
                objRange.scrollIntoView(True)
            Else
                ' Collapsing the range to its end makes the following findText start just after
                ' the current match, which reaches the next one in page order.
                objRange.collapse(False)
                ' //後ろから検索を開始します
            End If

            '検索を開始
            objRange.findText(Me.TextBox1.Text, 1073741823, 0)
            ' //第2引数はデフォルトの検索回数。大きな数だけど、これは妥当ですかね……
            objRange.moveToBookmark(objRange.getBookmark)
            ' //見つけた場所へ持っていきます
            objRange.scrollIntoView(True)
            ' //見つけたワードの位置へスクロール
            objRange.execCommand("BackColor", False, "Cyan")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' キーワード検索で前に検索する場所
    ''' </summary>
    ''' 
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        'キーワード検索の文字が入っていない時
        If Me.TextBox1.Text = "" Then
            ' Same guards as the Next button: no keyword or no active range means there is nothing
            ' to step through.
            Exit Sub
        End If

        'WebBrowserの一部データが入っていない時
        If objRange Is Nothing Then
            Exit Sub
        End If

        Try
            If numBMK = 0 Then
                SearchKeyword()
                Exit Sub
            End If
            '検索済みのキーワードの色を元に戻す
            objRange.execCommand("BackColor", False, "Yellow")

            ' Example with three matches: dspBMK 0 becomes -1 and wraps to 2, the last match.
            dspBMK -= 1
            If dspBMK < 0 Then
                dspBMK = numBMK - 1
            End If
            ' The stored bookmark puts the range on the chosen match, and findText then starts
            ' from there, so the cyan highlight lands on that match.
            objRange.moveToBookmark(BMK(dspBMK))
            ' //ブックマークの場所に持っていきます
            objRange.scrollIntoView(True)
            ' //見つけたワードの位置へスクロール

            '検索を開始
            objRange.findText(Me.TextBox1.Text, 1073741823, 0)
            ' //第2引数はデフォルトの検索回数。大きな数だけど、これは妥当ですかね……
            objRange.execCommand("BackColor", False, "Cyan")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' キーワード検索（1つのみ）
    ''' </summary>
    Private Sub SearchKeyword1()
        ' Marks only the first match, stores its bookmark in slot 0 and scrolls to it; numBMK and
        ' dspBMK are left unchanged.
        Doc = Me.WebBrowser1.Document.DomDocument
        Body = CType(Doc.body, IHTMLBodyElement)

        If Doc Is Nothing Then
            MessageBox.Show("Documentが空です")
            Exit Sub
        End If

        If objRange Is Nothing Then
            objRange = Body.createTextRange
        End If
        ' K restarts at 0 on each call, so the single match always goes into BMK(0).
        K = 0
        Try
            If objRange.findText(Me.TextBox1.Text, 1073741823, 0) = False Then
                Exit Sub
            Else
                BMK(K) = objRange.getBookmark

                K = K + 1
                If K >= MaxArray Then
                    MaxArray += 20
                    ReDim Preserve BMK(MaxArray - 1)
                End If
                objRange.execCommand("BackColor", False, "Yellow")
                objRange.scrollIntoView(True)
                objRange.collapse(False)

            End If
        Catch ex As Exception
            objRange = Nothing
            Body = Nothing
            Doc = Nothing
        End Try
        ' Reached only when a match was found or the search threw; a miss leaves through Exit Sub
        ' above without changing the colour.
        TextBox1.BackColor = Color.MistyRose
    End Sub

    ''' <summary>
    ''' キーワード検索（複数）
    ''' </summary>
    Private Sub SearchKeyword()
        ' No page, or one still loading, has no document or body to search.
        If Me.WebBrowser1.Document Is Nothing OrElse Me.WebBrowser1.Document.Body Is Nothing Then
            MessageBox.Show("Documentが空です")
            Exit Sub
        End If
        ' The managed Document is unwrapped to its mshtml COM document so text ranges and
        ' execCommand can be used.
        Doc = Me.WebBrowser1.Document.DomDocument
        Body = CType(Doc.body, IHTMLBodyElement)

        ' A range that already exists is kept; callers set it to Nothing first when a search
        ' should cover the whole body.
        If objRange Is Nothing Then
            objRange = Body.createTextRange
        End If
        PreWord = TextBox1.Text

        Dim I As Integer = 0
        Try
            ' Each successful findText shrinks the range to the match; its bookmark is stored and
            ' painted yellow, and the range is collapsed to its end so the next findText searches
            ' only the text after it.
            Do While objRange.findText(Me.TextBox1.Text, 1073741823, 0)
                BMK(I) = objRange.getBookmark

                I = I + 1
                ' Keeps BMK one slot ahead of I: with 20 slots, the 20th match makes I 20, so the
                ' buffer grows to 40 before BMK(20) is written; the larger size stays for later
                ' searches.
                If I >= MaxArray Then
                    MaxArray += 20
                    ReDim Preserve BMK(MaxArray - 1)
                End If
                objRange.execCommand("BackColor", False, "Yellow")
                objRange.collapse(False)
            Loop
        Catch ex As Exception
            objRange = Nothing
            Body = Nothing
            Doc = Nothing
            I = 0   '範囲を失ったので保存した一致は使えない
        End Try

        ' The first match becomes the current one; it is turned cyan, scrolled into view, and the
        ' text box turns yellow, while no match turns the box MistyRose.
        dspBMK = 0
        numBMK = I
        If numBMK > 0 Then
            objRange.moveToBookmark(BMK(0))
            ' //ブックマークの場所に持っていきます
            objRange.scrollIntoView(True)
            TextBox1.BackColor = Color.Yellow
            objRange.execCommand("BackColor", False, "Cyan")
        Else
            TextBox1.BackColor = Color.MistyRose
        End If
    End Sub

    ''' <summary>
    ''' 背景色を戻す
    ''' </summary>
    Private Sub ClearBackColor()

        '一時記憶が空の時
        If PreWord = "" Then
            ' Nothing has been highlighted yet, so there is nothing to repaint.
            Exit Sub
        End If

        ' A fresh document and body are fetched because the shared references may already have
        ' been set to Nothing.
        Doc = Me.WebBrowser1.Document.DomDocument
        Body = CType(Doc.body, IHTMLBodyElement)


        ' A new range over the whole body, so highlights before the current match are found too.
        objRange = Body.createTextRange
        ' Each occurrence of the previous word is painted white and the range collapsed past it,
        ' the same walk SearchKeyword uses to paint them yellow.
        Do While objRange.findText(PreWord, 1073741823, 0)
            objRange.execCommand("BackColor", False, "White")
            objRange.collapse(False)
        Loop
        ' Cleared so a repeated call does nothing until SearchKeyword records another word.
        PreWord = ""
    End Sub
End Class
