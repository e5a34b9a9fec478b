' The main window of a regular-expression tester. It loads text into the left box from a local
' file, a web page or an Internet shortcut, runs the pattern typed in the combo box against that
' text with the chosen RegexOptions and a match timeout, and lists the matches, numbered groups
' and named groups in the right box. It can also give the pattern to an Analysis object for a
' reading, or to a Form2 dialog that hands a new pattern back through its Tag. Window bounds,
' splitter width, font, options, timeout, pattern list, charset choice and the last path are
' written to My.Settings as they change and are restored in Form1_Load, where the Initial flag
' holds the change handlers back until loading ends. The file and web loaders share filename,
' RootPath, SetType and AutoCharset, while Halt is set by the Escape key and polled by the match
' loop.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class Form1
    Dim filename As String
    ''' <summary>
    ''' Stays True for the whole of Form1_Load. LocationChanged, SizeChanged and ComboBox2's
    ''' SelectedIndexChanged return at once while it is set, so the values that Load restores are
    ''' not written back half-applied.
    ''' </summary>
    Dim Initial As Boolean = True
    Dim Text1Width As Integer      'TextBox1の幅（TextBox3の表示開始位置）
    Dim TextBoxTop As Integer = 51   'ComboBox の Top
    Dim ListBoxTop As Integer = 95   'TextBox1,3 の Top
    Dim LabelTextTop As Integer = 36  'Label2 Text用の Label の Top
    Dim LabelListTop As Integer = 80  'Label1,3 List用の Label の Top
    Dim ThisType As String         'html文のcharsetが設定している文字表現
    Dim SetType As String          '現在の表現文字表現
    Dim RootPath As String         'html保存ディレクトリのパス
    Dim PtrnPath As String         'Ptternファイル保存ディレクトリのパス
    Dim ClipedText As String       'クリップボードに入力したテキスト
    Dim ThisOption As System.Text.RegularExpressions.RegexOptions
    Dim None, Multi, SingleLine As Boolean '   ' 以下 正規表現エンジンへの設定オプション
    Dim Capital As Boolean      'IgnoreCase
    Dim Space As Boolean        'IgnorePatternWhitespace
    Dim Explicit As Boolean     'ExplicitCapture
    Dim Right2Left As Boolean   'RightToLeft
    Dim Culture As Boolean      'CultureInvariant
    Dim ECMAS As Boolean        'ECMAScript
    Dim Compile As Boolean      'Compiled
    Dim Halt As Boolean         'マッチング中止要求
    Dim Patern As String()     'コンボボックスに表示するパターン
    Dim Shift As Integer
    ''' <summary>
    ''' Holds the full output of Environment.GetCommandLineArgs, so element 0 is the executable.
    ''' Form1_Shown reads a file or URL from element 1 and an optional pattern from element 2.
    ''' </summary>
    Dim Command As String()
    Dim Matching As Integer = -1 'Find（TextBox1)マッチング開始位置 -1=検索対象なし
    Dim Escape As Boolean = False        'Esc入力によるコンボボックス表示項目のソート中断
    Dim AutoCharset As Boolean        'charset自動取得をする場合はTrue
    Dim MaxTimeout As Integer    'マッチングタイムアウト値 msec 設定変更可
    Dim CheckComment As String  '正規表現パターンNGの時の理由を示すコメント
    Dim resStream As Stream     'urlから受信したバイトストリーム
    Dim sr As StreamReader      'resStreamをストリームリーダーで読み込んで
    Dim U_Agent As String = "Mozilla/5.0 (Windows NT 6.1; Win64; x64; rv:45.0) Gecko/20100101 Firefox/45.0"

    Public winWidth As Integer = Screen.PrimaryScreen.Bounds.Width
    Public winHeight As Integer = Screen.PrimaryScreen.Bounds.Height
    ''' <summary>
    ''' One Form2 instance is kept for the life of this form and reused by ToolStripButton7_Click.
    ''' ShowDialog hides the form on close without disposing it, so the same instance can be shown
    ''' again, and its fields and Tag are reset before each showing.
    ''' </summary>
    Dim GenReg As New Form2  '作成Windowのインスタンス生成

    ''' <summary>
    ''' Restores the saved window and editor state in a fixed order. It sets bounds, then the
    ''' splitter width, then ResizeForm (which needs Text1Width), then paths, font, timeout,
    ''' options, the pattern list, the charset list and the clipboard mode. It clears Initial only
    ''' at the end.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form is hidden while its location and size are set from settings, and it is shown
        ' again just before Initial is cleared.
        Me.Visible = False

        Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width

        Me.Location = New System.Drawing.Point(My.Settings.FX, My.Settings.FY)   'Formを移動
        Me.Width = My.Settings.FW
        Me.Height = My.Settings.FH
        ' The saved position is forced back onto the primary screen. For example, with a screen
        ' 1920 pixels wide and a saved width of 800, an FX below 0 or above 1120 places the form
        ' at x 0 and stores 0. The FY check that follows then uses that corrected FX.
        If My.Settings.FX < 0 Or My.Settings.FX > (screenWidth - Me.Width) Then
            Me.Location = New System.Drawing.Point(0, My.Settings.FY)
            My.Settings.FX = 0
        End If
        If My.Settings.FY < 0 Or My.Settings.FY > (screenHeight - Me.Height) Then
            Me.Location = New System.Drawing.Point(My.Settings.FX, 0)
            My.Settings.FY = 0
        End If

        ' Text1Width has to be set before ResizeForm runs, because ResizeForm places TextBox3 and
        ' Label3 from it.
        Text1Width = My.Settings.Text1Width   'Form1の前回終了時のマッチング検査対象欄の幅
        'コントロールのサイズ等初期化
        ResizeForm()
        Label4.Visible = False

        RootPath = My.Settings.RootPath   '前回使用したファイルの格納先
        If RootPath = "" Then
            RootPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)    '取得フォルダは My Doc
            My.Settings.RootPath = RootPath
        End If

        PtrnPath = My.Settings.PtrnPath   '前回　Pattern　保存先に使用したフォルダ
        If PtrnPath = "" Then
            PtrnPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)    '取得フォルダは My Doc
            My.Settings.PtrnPath = PtrnPath
        End If

        Me.TopMost = My.Settings.MeTopMost   '前回終了時の最前面設定
        If Me.TopMost Then
            ToolStripButton5.BackColor = Color.Yellow    'ボタンの背景色を黄色で設定
        Else ' 最前面表示解除なら
            ToolStripButton5.BackColor = Color.Empty
        End If
        setFont(My.Settings.font)  'フォントを前回終了時の設定に
        ToolStripTextBox1.AllowDrop = True
        ToolStripTextBox1.Text = My.Settings.filename  'URL、ファイルを復元

        MaxTimeout = My.Settings.MaxTimeOut  'マッチングタイムアウト値 msec 設定変更可
        ' Only the six values offered in the timeout menu tick an item. Any other saved value is
        ' still used as the timeout, but the menu then shows no tick.
        Select Case MaxTimeout
            Case 1          'タイムアウト1msec
                MsecToolStripMenuItem.Checked = True
            Case 10         'タイムアウト10msec
                MsecToolStripMenuItem1.Checked = True
            Case 100        'タイムアウト100msec
                MsecToolStripMenuItem2.Checked = True
            Case 1000       'タイムアウト1sec
                MsecToolStripMenuItem3.Checked = True
            Case 10000      'タイムアウト10sec
                MsecToolStripMenuItem4.Checked = True
            Case 100000      'タイムアウト100sec
                MsecToolStripMenuItem5.Checked = True
        End Select

        'オプション設定　前回終了時の状況に設定
        None = My.Settings.None
        SingleLine = My.Settings.SingleLine
        Multi = My.Settings.Multi
        Capital = My.Settings.Capital
        Space = My.Settings.Space
        Explicit = My.Settings.Explicit
        Right2Left = My.Settings.Right2Left
        Culture = My.Settings.Culture
        ECMAS = My.Settings.ECMAS
        Compile = My.Settings.Compile

        ' Clipboard watching always starts off. The saved ClipBoard setting is not read back here,
        ' so Timer1 stays stopped until the user ticks the box.
        CheckBox1.Checked = False

        If Capital Then ToolStripMenuItem4.Checked = True Else ToolStripMenuItem4.Checked = False
        If Space Then ToolStripMenuItem5.Checked = True Else ToolStripMenuItem5.Checked = False
        If Explicit Then ToolStripMenuItem6.Checked = True Else ToolStripMenuItem6.Checked = False
        If Right2Left Then ToolStripMenuItem7.Checked = True Else ToolStripMenuItem7.Checked = False
        If Culture Then ToolStripMenuItem8.Checked = True Else ToolStripMenuItem8.Checked = False
        If ECMAS Then ToolStripMenuItem9.Checked = True Else ToolStripMenuItem9.Checked = False
        If Compile Then ToolStripMenuItem10.Checked = True Else ToolStripMenuItem10.Checked = False
        If None Then ToolStripMenuItem1.Checked = True Else ToolStripMenuItem1.Checked = False  'チェックメニュー None は 初期指定なしでないとき非チェック
        If SingleLine Then ToolStripMenuItem2.Checked = True Else ToolStripMenuItem2.Checked = False
        If Multi Then ToolStripMenuItem3.Checked = True Else ToolStripMenuItem3.Checked = False

        '読み解き表示
        Label3.Text = "マッチング結果（ESCでマッチングを中断）"

        ' The list is stored one pattern a line by Button3_Click, since a pattern may hold commas.
        ' Empty pieces are skipped, so an empty setting loads no items.
        Patern = My.Settings.Paterns.Split(New Char() {vbLf})
        For Each aString As String In Patern
            If Not aString = "" Then
                ComboBox1.Items.Add(aString)     'Pattern をComboBoxにロード
            End If
        Next

        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0   '先頭行を選択
        ' Sorted is applied after the items are added, so a sorted list is ordered once from the
        ' saved order. The button's caption and colour are then made to match the sort mode.
        ComboBox1.Sorted = My.Settings.Sort

        If Not ComboBox1.Sorted Then           'ソート状態に応じたボタン表示
            Button2.Text = "着順"
            Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Else
            Button2.Text = "昇順"
            Button2.BackColor = System.Drawing.SystemColors.Info
        End If

        ComboBox2.Items.Add("Auto")       '文字群判別 文字群を順に設定
        ComboBox2.Items.Add("utf-8")
        ComboBox2.Items.Add("shift-jis")
        ComboBox2.Items.Add("shift_jis")
        ComboBox2.Items.Add("x-sjis")
        ComboBox2.Items.Add("sjis")
        ComboBox2.Items.Add("euc-jp")
        ComboBox2.Items.Add("iso-2022-jp")
        ComboBox2.Items.Add("csiso2022jp")
        ComboBox2.Items.Add("ibm290")
        ComboBox2.Items.Add("utf-7")
        ComboBox2.Items.Add("utf-16")
        ComboBox2.Items.Add("utf-32")

        '前回終了時の開いていた文字群のインデックスを返す
        ComboBox2.SelectedIndex = My.Settings.Combo2Index
        ' Index 0 is the "Auto" entry. In Auto mode the first download is decoded as UTF-8, and
        ' WebNabigate may fetch the page again in the charset that the page itself declares. This
        ' is set here directly because SelectedIndexChanged is ignored while Initial is True.
        If ComboBox2.SelectedIndex = 0 Then
            AutoCharset = True
            SetType = "UTF-8"     'Auto の時　仮名
        Else
            AutoCharset = False
            SetType = ComboBox2.SelectedItem
        End If

        ComboBox1.BringToFront()  'コンボボックスを表面に

        ' Restores which clipboard action radio button is on. The values 0 to 3 match those
        ' written by the RadioButton CheckedChanged handlers, and any other value leaves all four
        ' unchecked.
        Select Case My.Settings.Shift
            Case 0
                RadioButton1.Checked = True
            Case 1
                RadioButton2.Checked = True
            Case 2
                RadioButton3.Checked = True
            Case 3
                RadioButton4.Checked = True
        End Select

        ' The handler is attached only after Load has finished writing FX and FY. From here on,
        ' bounds changes made while the window is maximized or minimized are refused.
        AddHandler My.Settings.SettingChanging, AddressOf Settings_SettingChanging '設定が変更されたとき発生 イベントに関連付ける

        Command = Environment.GetCommandLineArgs  'Exeコールのコマンドがある場合 Command(1):ファイルパス　Command(2):正規表現パターン を分解読み込み
        Me.Visible = True
        Application.DoEvents()

        ' From here on, move, resize and charset changes are written to My.Settings.
        Initial = False

    End Sub

    ''' <summary>
    ''' Cancels writes of FX, FY, FW and FH while the window is maximized or minimized.
    ''' LocationChanged and ResizeForm still try to store those bounds, and without this the next
    ''' start would restore the maximized size or the minimized position instead of the normal
    ''' window.
    ''' </summary>
    Private Sub Settings_SettingChanging(ByVal sender As Object, ByVal e As System.Configuration.SettingChangingEventArgs)
        If WindowState <> FormWindowState.Normal Then   'Form が最大化、最小化されている と settings の位置、サイズを変更しない
            If e.SettingName = "FX" Or e.SettingName = "FY" Or e.SettingName = "FW" Or e.SettingName = "FH" Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once the window is visible, so loading and matching can show progress. With one or two
    ''' command-line arguments it loads the given file or URL, optionally sets the pattern, and runs
    ''' a match at once. With no arguments it reloads whatever path or URL was saved last time.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Form 表示後の処理
        If Command.Length = 2 Or Command.Length = 3 Then
            If Command.Length = 3 Then
                ComboBox1.Text = Command(2)
            End If
            ' An existing file is read as at a normal start; anything else goes to WebNabigate.
            ToolStripTextBox1.Text = Command(1)
            If File.Exists(Command(1)) Then
                filename = Command(1)
                readFile()     'ファイルを読み込む
            Else
                WebNabigate(ToolStripTextBox1.Text)
            End If
            ' The match runs even when the web load fails; in that case it runs against the
            ' failure message that WebNabigate put in TextBox1.
            ToolStripButton1.PerformClick()   'パターンマッチング開始

        Else

            ' In the no-argument branch, the reload button is enabled only when the saved entry is
            ' a URL. A local file or an empty box leaves it disabled.
            ToolStripButton3.Enabled = False    'url再取得ボタン非表示
            If ToolStripTextBox1.Text <> "" Then
                If File.Exists(ToolStripTextBox1.Text) Then   '対象ファイル名が指定されている場合はそのファイルを開く
                    filename = ToolStripTextBox1.Text
                    readFile()     'ファイルを読み込む
                Else
                    If ToolStripTextBox1.Text.StartsWith("http") Then  'URLが入力されている場合
                        My.Settings.filename = ToolStripTextBox1.Text       'URLを保存
                        WebNabigate(ToolStripTextBox1.Text)    'htmlファイルを読み込む
                        ToolStripButton3.Enabled = True    'url再取得ボタン表示
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the pattern over TextBox1 and writes a report into TextBox3. The report has a match
    ''' count, then for each non-empty match its text, its numbered groups and its named groups. An
    ''' empty pattern does nothing. Pressing Escape sets Halt, and the loop stops after the current
    ''' match.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        'TextBox3にテキスト入力するコード
        Dim NameCount As Integer
        Dim groupValue As String
        Dim mc As MatchCollection
        Dim g As Match
        Dim capturCounter As Integer

        Try
            If ComboBox1.Text = "" Then
                'マッチング検査パターンがない場合は終了
                Exit Sub
            End If

            'マッチング中止フラグ解除
            Halt = False

            '結果欄をクリア
            TextBox3.Text = ""
            ' A pattern that fails the bracket check does not stop the run. The reason is written
            ' above the results, and a real syntax error is still reported when TakeMatches builds
            ' the Regex.
            CheckComment = ""   '正規表現NGの時の理由コメントをクリア

            '正規表現パターンのチェック
            If Not Check(ComboBox1.Text) Then
                '結果NGの時
                TextBox3.AppendText(vbCrLf & CheckComment)
                TextBox3.AppendText("-----------------------------" & vbCrLf)
            End If

            'Now working Message ON （"ちょっとお待ちください"）
            Label4.Visible = True
            Application.DoEvents()
            ' Collects the names of the named groups written as (?<NAME> in the pattern, with
            ' group 1 holding each name. These are used below to look up each match's named
            ' groups, and they are also echoed to the console.
            Dim mcN As MatchCollection = Regex.Matches(ComboBox1.Text, "\(\?<(.+?)>")  ' (?<NAME> を検索する
            For Each m As Match In mcN   '検出結果を表示
                Console.WriteLine(m.Value)
            Next

            '読み解き表示
            Label3.Text = "マッチング結果（ESCでマッチングを中断）"

            'オプション指定の設定
            ThisOption = System.Text.RegularExpressions.RegexOptions.None

            ' Singleline and Multiline are assigned rather than OR'd, so if both flags were on,
            ' only Multiline would remain; the later options are OR'd on top. The menu handlers
            ' keep these two flags in step, so normally at most one of them is on.
            If SingleLine Then ThisOption = System.Text.RegularExpressions.RegexOptions.Singleline
            If Multi Then ThisOption = System.Text.RegularExpressions.RegexOptions.Multiline
            If Capital Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.IgnoreCase
            If Space Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace
            If Explicit Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.ExplicitCapture
            If Right2Left Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.RightToLeft
            If Culture Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.CultureInvariant
            If ECMAS Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.ECMAScript
            If Compile Then ThisOption = ThisOption Or System.Text.RegularExpressions.RegexOptions.Compiled

            Try                 'Matchを全検索
                ' TakeMatches shows its own message box and returns Nothing when the Regex cannot
                ' be built. A timeout that happens during the search itself surfaces when mc.Count
                ' first walks the collection, and the Catch below writes it into TextBox3.
                mc = TakeMatches(ComboBox1.Text, ThisOption, TextBox1.Text)
                If mc Is Nothing Then Exit Try 'エラーはTakeMatchesが表示済み
                If mc.Count > 0 Then  '表示
                    DisplayCR("■■" & mc.Count.ToString & "件 Match しました■■")
                    DisplayCR("")
                Else
                    Label4.Visible = False 'Now working Message OFF
                    DisplayCR("×× Match しませんでした××")
                    Exit Sub
                End If

                ' NameCount counts every match, including empty ones, so the "Match(n)" numbers
                ' shown can skip over empty matches, which are not printed.
                For Each m As Match In mc
                    NameCount = NameCount + 1
                    If m.Value <> "" Then   'マッチした文字列がある場合

                        'マッチ Matchを表示
                        Display("■Match(" & NameCount.ToString & ")■")
                        DisplayCR(m.Value.ToString)

                        ' Walks the numbered groups from 1 and stops at the first one whose value
                        ' is empty. That can be an index past the last group, where Groups returns
                        ' an unmatched group, or a group that matched nothing. For example,
                        ' (a)(x?)(c) on "ac" lists only Group1, because Group2 is empty.
                        capturCounter = 1
                        groupValue = m.Groups(capturCounter).Value
                        While groupValue <> ""
                            Display("≪Group" & capturCounter.ToString & "≫")  'グループナンバーも合わせて表示する
                            DisplayCR(groupValue)
                            capturCounter = capturCounter + 1
                            groupValue = m.Groups(capturCounter).Value
                        End While

                        ' Looks up each name taken from the pattern in this match. A name that is
                        ' not a group of this Regex, or a group that did not take part, prints an
                        ' empty value after its ≪name≫ label.
                        If mcN.Count > 0 Then 'nameグループ抽出し表示
                            capturCounter = 1
                            For Each g In mcN
                                Display("≪" & g.Groups(capturCounter).Value & "≫")
                                DisplayCR(m.Groups(g.Groups(capturCounter).Value).Value)
                            Next
                        End If

                    End If
                    DisplayCR("")

                    ' DoEvents lets the Escape key press reach Form1_KeyDown during a long
                    ' listing. Halt is checked once per match, so matching stops between matches,
                    ' not inside one.
                    Application.DoEvents()
                    If Halt Then
                        DisplayCR("◆◆中断しました◆◆")
                        Exit For
                    End If
                Next
            Catch ex As Exception
                DisplayCR(ex.Message)
            End Try
            Label4.Visible = False 'Now working Message OFF
            Application.DoEvents()
            CaretText3()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Puts the caret at the start of TextBox3 and scrolls there, so the report is read from its
    ''' first line after it is appended.
    ''' </summary>
    Private Sub CaretText3()
        'マッチング結果を先頭に表示
        TextBox3.SelectionStart = 0
        TextBox3.SelectionLength = 0
        TextBox3.ScrollToCaret()
        TextBox3.Focus()

    End Sub
    ''' <summary>
    ''' Builds the Regex with a match timeout of MaxTimeout milliseconds and returns the collection
    ''' from Matches. A bad pattern, a bad option mix or a timeout raised here is shown in a message
    ''' box, and the method returns Nothing. A timeout raised later, when the caller walks the
    ''' collection, is not caught here.
    ''' </summary>
    Private Function TakeMatches(ByVal Pattern As String, _
        ByVal EvaluateOption As RegexOptions, _
        ByVal Source As String) As MatchCollection

        Try
            'タイムアウト制限つき正規表現 MatchCollectionを返す
            Dim reg As New Regex(Pattern, EvaluateOption, TimeSpan.FromMilliseconds(MaxTimeout))
            Return reg.Matches(Source)
        Catch ex As RegexMatchTimeoutException
            Dim msg As String = "at TakeMatches" & vbCrLf & ex.Message
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        Catch ex As System.Exception
            Dim msg As String = "at TakeMatches" & vbCrLf & ex.Message
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' The single-match version of TakeMatches with the same timeout, used by LoadShortcut to pull
    ''' the URL out of a shortcut file. It returns Nothing after showing a message box when the
    ''' Regex cannot be built or the match fails.
    ''' </summary>
    Private Function TakeMatch(ByVal Pattern As String, _
        ByVal EvaluateOption As RegexOptions, _
        ByVal Source As String) As Match

        Try
            'タイムアウト制限つき正規表現 Matchを返す
            Dim reg As New Regex(Pattern, EvaluateOption, TimeSpan.FromMilliseconds(MaxTimeout))
            Return reg.Match(Source)
        Catch ex As RegexMatchTimeoutException
            Dim msg As String = "at TakeMatches" & vbCrLf & ex.Message
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        Catch ex As System.Exception
            Dim msg As String = "at TakeMatch" & vbCrLf & ex.Message
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Display appends text with no line break, and DisplayCR appends it followed by CRLF. The
    ''' report uses Display for a label and DisplayCR for the value that ends the line.
    ''' </summary>
    Private Sub Display(ByVal Text As String)
        TextBox3.AppendText(Text)
    End Sub
    Private Sub DisplayCR(ByVal Text As String)
        TextBox3.AppendText(Text & vbCrLf)
    End Sub

    ''' <summary>
    ''' Stores the form's top-left corner every time it moves once loading is over. While the window
    ''' is maximized or minimized, Settings_SettingChanging refuses these writes.
    ''' </summary>
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If Initial Then Exit Sub
        My.Settings.FX = Me.Location.X   ' Form1の 左座標
        My.Settings.FY = Me.Location.Y   ' Form1の 上座標
    End Sub
    ''' <summary>
    ''' Re-reads the saved splitter width before each relayout, except when minimized. If an
    ''' earlier, smaller window had forced a narrower left box, the saved width can be restored when
    ''' the form grows again.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'FormSize 変更時の処理
        If Initial Then Exit Sub
        If Not WindowState = FormWindowState.Minimized Then
            Text1Width = My.Settings.Text1Width
        End If
        ResizeForm()
    End Sub
    ''' <summary>
    ''' Lays out the controls from the form size and Text1Width. It also stores the form size, and
    ''' narrows the left box whenever the right box would drop below 50 pixels.
    ''' </summary>
    Private Sub ResizeForm()
        'Form 大きさに合わせて当該部分のサイズ, 位置を再設定
        'TextBox1 , 3 の大きさ,位置, ComboBox1の横幅
        'Label を表示位置に再設定
        Dim height As Integer
        Dim sumWidth As Integer
        ' The two text boxes end up at the form height minus 140. For example, a form 600 high
        ' gives boxes 460 high that start at y 95.
        height = Me.Height - 38  'TextBox1,3 の高さ
        ' This sum is the width taken by the other toolbar items plus a margin, and the path box
        ' gets what is left of the form width.
        sumWidth = ToolStripButton1.Width + ToolStripButton2.Width + ToolStripButton3.Width + ToolStripButton5.Width + ToolStripButton6.Width + ToolStripButton7.Width + ToolStripButton8.Width + ToolStripButton9.Width + ToolStripButton1.Width + ToolStripDropDownButton1.Width + ToolStripDropDownButton2.Width + ToolStripSeparator1.Width * 6 + 50  'Toolbar の Width
        TextBox1.Location = New System.Drawing.Point(10, ListBoxTop)
        ComboBox1.Location = New System.Drawing.Point(30, TextBoxTop)
        ComboBox2.Location = New System.Drawing.Point(10, TextBoxTop)

        TextBox3.Location = New System.Drawing.Point(Text1Width + 9, ListBoxTop)

        Label4.Location = New System.Drawing.Point(CInt((Me.Width - 174) / 2), ListBoxTop + 3)
        '各ControlのWithの再設定
        TextBox1.Width = Text1Width
        ToolStripTextBox1.Width = Me.Width - sumWidth
        ' Mono lays the path box out by the width of its text; a MinimumSize keeps it this wide.
        ToolStripTextBox1.TextBox.MinimumSize = New System.Drawing.Size(Me.Width - sumWidth, 0)
        ComboBox1.Width = Me.Width - 56
        TextBox3.Width = Me.Width - 36 - Text1Width
        ' Keeps the result box at least 50 wide by taking the space from the left box. For
        ' example, a form 800 wide with Text1Width 760 would give the right box 4; instead it gets
        ' 50, Text1Width becomes 714, and that width is saved unless the form is minimized.
        If TextBox3.Width <= 50 Then
            TextBox3.Width = 50
            Text1Width = Me.Width - 36 - TextBox3.Width
            TextBox1.Width = Text1Width
            If Not WindowState = FormWindowState.Minimized Then
                My.Settings.Text1Width = Text1Width   'マッチング検査対象欄の幅を保存
            End If
        End If
        TextBox3.Location = New System.Drawing.Point(Text1Width + 9, ListBoxTop)
        TextBox1.Height = height - 102
        TextBox3.Height = height - 102
        Label1.Location = New System.Drawing.Point(13, LabelListTop)
        Label2.Location = New System.Drawing.Point(13, LabelTextTop)
        Label3.Location = New System.Drawing.Point(Text1Width + 8, LabelListTop)

        '現在のサイズをsettingsに保存
        My.Settings.FW = Me.Width
        My.Settings.FH = Me.Height
    End Sub

    ''' <summary>
    ''' Shared by both text boxes. A press within the 20 pixels to the right of the left box's edge,
    ''' in form coordinates, switches both cursors to the resize arrow, and MouseMove and MouseUp
    ''' treat that cursor as the sign that a drag is in progress.
    ''' </summary>
    Private Sub TextBox3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseDown, TextBox1.MouseDown
        Dim ptCur As Point
        Dim ptForm As Point
        'マウスの座標を取得
        ptCur = System.Windows.Forms.Cursor.Position
        'Formの座標に変換
        ptForm = Me.PointToClient(ptCur)

        If ptForm.X >= Text1Width And ptForm.X <= Text1Width + 20 Then
            TextBox1.Cursor = Cursors.SizeWE
            TextBox3.Cursor = Cursors.SizeWE
        End If

    End Sub

    ''' <summary>
    ''' Ends a splitter drag. It applies the same limits as MouseMove (left box at least 150, right
    ''' box at least 50), saves the width, and always puts both cursors back to the default.
    ''' </summary>
    Private Sub TextBox3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseUp, TextBox1.MouseUp

        If TextBox3.Cursor = Cursors.SizeWE Or TextBox1.Cursor = Cursors.SizeWE Then
            Text1Width = TextBox1.Width
            If Text1Width < 150 Then Text1Width = 150
            If (Me.Width - 36 - Text1Width) < 50 Then Text1Width = (Me.Width - 36 - 50)
            TextBox1.Width = Text1Width
            TextBox3.Location = New System.Drawing.Point(Text1Width + 9, ListBoxTop)
            TextBox3.Width = Me.Width - 36 - Text1Width
            Label3.Location = New System.Drawing.Point(Text1Width + 8, LabelListTop)
            My.Settings.Text1Width = Text1Width   'Form1の 終了時のマッチング検査対象欄の幅
        End If
        TextBox3.Cursor = Cursors.Default
        TextBox1.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' While the resize cursor shows and the left button is held, the splitter follows the mouse.
    ''' The edge is set 10 pixels left of the pointer and then clamped; otherwise the cursor only
    ''' changes when the pointer hovers near the edge.
    ''' </summary>
    Private Sub TextBox3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseMove, TextBox1.MouseMove
        'マウスボタンが押されていて
        'カーソルがサイズ変更可能の場合
        'サイズを変更する
        Dim ptCur As Point
        Dim ptForm As Point
        'マウスの座標を取得
        ptCur = System.Windows.Forms.Cursor.Position
        'Formの座標に変換
        ptForm = Me.PointToClient(ptCur)

        If TextBox3.Cursor = Cursors.SizeWE Or TextBox1.Cursor = Cursors.SizeWE Then
            If (System.Windows.Forms.Control.MouseButtons And Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left Then
                If Not Text1Width = ptForm.X - 10 Then
                    ' For example, on a form 800 wide a pointer at x 900 gives 890, which would
                    ' leave the right box 800 - 36 - 890 wide. That is under 50, so Text1Width
                    ' becomes 714. A pointer at x 100 gives 90, which is raised to 150.
                    Text1Width = ptForm.X - 10
                    If Text1Width < 150 Then Text1Width = 150
                    If (Me.Width - 36 - Text1Width) < 50 Then Text1Width = (Me.Width - 36 - 50)
                    TextBox1.Width = Text1Width
                    TextBox3.Location = New System.Drawing.Point(Text1Width + 9, ListBoxTop)

                    Label4.Location = New System.Drawing.Point(CInt((Me.Width - 174) / 2), ListBoxTop + 3)

                    TextBox3.Width = Me.Width - 36 - Text1Width
                    Label3.Location = New System.Drawing.Point(Text1Width + 8, LabelListTop)
                    My.Settings.Text1Width = Text1Width   'Form1の 終了時のマッチング検査対象欄の幅
                End If
            End If
        End If

        If ptForm.X >= Text1Width And ptForm.X <= Text1Width + 20 Then
            TextBox1.Cursor = Cursors.SizeWE
            TextBox3.Cursor = Cursors.SizeWE
        Else
            TextBox3.Cursor = Cursors.Default
            TextBox1.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' The editing boxes and both combo boxes take the chosen font as it is. Labels, radio buttons,
    ''' the check box and the buttons take only its family, at a fixed 9 point, and the progress
    ''' label takes 14 point. The font is also passed to the default Form2 instance.
    ''' </summary>
    Private Sub setFont(newFont As Font)
        TextBox1.Font = newFont
        ComboBox1.Font = newFont
        ComboBox2.Font = newFont
        TextBox3.Font = newFont
        Label1.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Label2.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Label3.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        CheckBox1.Font = New Font(newFont.Name, 9)
        RadioButton1.Font = New Font(newFont.Name, 9)
        RadioButton2.Font = New Font(newFont.Name, 9)
        RadioButton3.Font = New Font(newFont.Name, 9)
        RadioButton4.Font = New Font(newFont.Name, 9)
        Button1.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Button2.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Button3.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Button4.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Button5.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Button6.Font = New Font(newFont.Name, 9, FontStyle.Bold)
        Label4.Font = New Font(newFont.Name, 14)

        My.Forms.Form2.Font = newFont
    End Sub

    ''' <summary>
    ''' The dialog allows only sizes 9 to 12 and starts from the saved font. The chosen font is
    ''' saved and applied at once.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim fd As New FontDialog()

        With fd
            .ShowColor = False
            .MinSize = 9
            .MaxSize = 12
            .Font = My.Settings.font
            .FixedPitchOnly = False
            .FontMustExist = True
            .Color = TextBox1.ForeColor
            If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                My.Settings.font = fd.Font
                setFont(fd.Font)
            Else
                ' On Cancel, the font that TextBox1 currently uses is written back, so the setting
                ' still matches what is on screen.
                My.Settings.font = TextBox1.Font
            End If
        End With

    End Sub

    ''' <summary>
    ''' TextBox1 and ComboBox1 accept only plain-text drops, and the dropped text replaces the box's
    ''' whole content.
    ''' </summary>
    Private Sub TextBox1_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox1.DragEnter
        'TextBox1にドロップされようとしているときに呼び出される
        If e.Data.GetDataPresent(DataFormats.Text) Then
            'ドロップされたデータがText形式なら、コピーとする
            e.Effect = DragDropEffects.Copy
        Else
            'ドロップされたデータがText形式でない場合は受け入れない
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TextBox1_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox1.DragDrop
        'Textboxにドロップされたときに呼び出される
        If e.Data.GetDataPresent(DataFormats.Text) Then
            TextBox1.Text = e.Data.GetData(DataFormats.Text)
        End If
    End Sub

    Private Sub ComboBox1_DragEnter(sender As Object, e As DragEventArgs) Handles ComboBox1.DragEnter
        'ComboBox1にドロップされようとしているときに呼び出される
        If e.Data.GetDataPresent(DataFormats.Text) Then
            'ドロップされたデータがText形式なら、コピーとする
            e.Effect = DragDropEffects.Copy
        Else
            'ドロップされたデータがText形式でない場合は受け入れない
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ComboBox1_DragDrop(sender As Object, e As DragEventArgs) Handles ComboBox1.DragDrop
        'ComboBox1にドロップされたときに呼び出される
        If e.Data.GetDataPresent(DataFormats.Text) Then
            ComboBox1.Text = e.Data.GetData(DataFormats.Text)
        End If
    End Sub


    ''' <summary>
    ''' Accepts links dragged from a browser, which carry the UniformResourceLocator formats, as
    ''' well as plain text such as a pasted path or URL.
    ''' </summary>
    Private Sub ToolStripTextBox1_DragEnter(sender As Object, e As DragEventArgs) Handles ToolStripTextBox1.DragEnter
        'ToolStripTextBox1にドロップされようとしているときに呼び出される
        If e.Data.GetDataPresent("UniformResourceLocator") Or e.Data.GetDataPresent("UniformResourceLocatorW") Then   'ブラウザからのリンクのドラッグアンドドロップ
            'ドロップされたデータがUniformResourceLocator（またはW）形式なら、コピーとする
            e.Effect = DragDropEffects.Copy

        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
            'ドロップされたデータがText形式なら、コピーとする
            e.Effect = DragDropEffects.Copy
        Else
            'ドロップされたデータがText形式でない場合は受け入れない
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' After a drop, an existing file is read into TextBox1 at once. Text that starts with "http"
    ''' is fetched as a web page. Anything else only stays in the path box.
    ''' </summary>
    Private Sub ToolStripTextBox1_DragDrop(sender As Object, e As DragEventArgs) Handles ToolStripTextBox1.DragDrop
        'ToolStripTextBoxにドロップされたときに呼び出される
        If e.Data.GetDataPresent("UniformResourceLocator") Or e.Data.GetDataPresent("UniformResourceLocatorW") Then  'ブラウザからドラッグアンドドロップ
            filename = e.Data.GetData(DataFormats.Text).ToString   'ドロップされたデータ（Url）をfilename（URL）に設定
            ToolStripTextBox1.Text = filename
        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then    'ローカルのファイルのドラッグアンドドロップ
            ToolStripTextBox1.Text = e.Data.GetData(DataFormats.Text)
        End If
        If ToolStripTextBox1.Text <> "" Then
            If File.Exists(ToolStripTextBox1.Text) Then   '対象ファイル名が指定されている場合はそのファイルを開く
                filename = ToolStripTextBox1.Text
                readFile()     'ファイルを読み込む
            Else
                If ToolStripTextBox1.Text.StartsWith("http") Then  'URLが入力されている場合
                    My.Settings.filename = ToolStripTextBox1.Text       'URLを保存
                    WebNabigate(ToolStripTextBox1.Text)    'htmlファイルを読み込む
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the whole file named by filename into TextBox1, decoded with the system's default ANSI
    ''' code page. A missing file leaves TextBox1 as it was.
    ''' </summary>
    Private Sub readFile()

        If File.Exists(filename) Then
            Dim sr As New System.IO.StreamReader(filename, System.Text.Encoding.Default)  'ファイル読み込み用オブジェクトの生成
            TextBox1.Text = sr.ReadToEnd   'ファイル内容をテキストに反映
            sr.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reads an Internet shortcut file (.URL). The first line must contain the [InternetShortcut]
    ''' header. The first http or https URL in the first two lines becomes filename and is fetched.
    ''' This reads the two-line layout written by ShortcutToolStripMenuItem_Click, and it also finds
    ''' the address in a "URL=" line.
    ''' </summary>
    Private Sub LoadShortcut()
        Dim itm As String
        Dim sr As New System.IO.StreamReader(filename, System.Text.Encoding.Default)  'ファイル読み込み用オブジェクトの生成
        itm = sr.ReadLine   'ファイル1行目内容を取得し確認
        If itm IsNot Nothing AndAlso itm.Contains("[InternetShortcut]") Then
            itm = itm & sr.ReadLine   '2行目を取得
            ' The URL runs up to the first whitespace character. Because the first two lines are
            ' joined without a separator, a header line with trailing text would run straight into
            ' the URL.
            Dim Mat As Match = TakeMatch("(https?://[^\s\n]+)", System.Text.RegularExpressions.RegexOptions.Singleline Or System.Text.RegularExpressions.RegexOptions.IgnoreCase, itm)
            If Mat.Success Then
                filename = Mat.Value  '正規表現抽出一致があれば　　urlをファイル名に設定
                ToolStripTextBox1.Text = filename  'URLを更新
                My.Settings.filename = filename      'URLを保存
                WebNabigate(filename)    'htmlファイルを読み込む
                ToolStripButton3.Enabled = True    'url再取得ボタン表示
            Else
                ' Topmost is turned off while the warning shows so the message box is not hidden
                ' behind this window, and then it is put back from the saved setting.
                Me.TopMost = False   '最前面解除
                MessageBox.Show("filename抽出に失敗しファイルを読み取れませんでした", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.TopMost = My.Settings.MeTopMost   '前回終了時の最前面設定
                ToolStripButton3.Enabled = False    'url再取得ボタン非表示
            End If
        End If
        sr.Close()

    End Sub
    ''' <summary>
    ''' Overwrites filename with TextBox1's text in the default ANSI code page and remembers the
    ''' path for the next start.
    ''' </summary>
    Private Sub SaveFile()

        Dim sw As New IO.StreamWriter(filename, False, System.Text.Encoding.Default)  'ファイル書き込み用オブジェクトの生成
        sw.Write(TextBox1.Text)   'テキストをファイルに出力
        sw.Close()        '後片付け
        My.Settings.filename = filename   'ファイル名を保存

    End Sub

    ''' <summary>
    ''' Appends the current pattern to a text file under a name the user types. Each entry has a "≪
    ''' name ≫" line, the pattern line and a blank line. Overwrite prompting is off because the file
    ''' is only ever added to, never replaced.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        'コンボボックスに入力している文字列をPatternファイルに保存する
        Dim s As String
        Dim iBox As String

        s = PtrnPath & IO.Path.DirectorySeparatorChar & "Pattern.txt"
        iBox = InputBox("パターンの名称を入力", "パターンの指定")
        SaveFileDialog1.InitialDirectory = PtrnPath '最後に開いた/保存したフォルダを指定
        SaveFileDialog1.FileName = s
        '「ファイルが既に存在します」というメッセージが表示されないように
        SaveFileDialog1.OverwritePrompt = False
        'ダイアログを閉じる前に現在のディレクトリを復元するようにする
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.Filter = "txtファイル|*.txt"

        '保存ダイアログを開く
        Dim res As DialogResult = SaveFileDialog1.ShowDialog()

        'ファイル名を取得する
        If res = DialogResult.OK Then
            s = SaveFileDialog1.FileName
            ' Everything before the last separator is kept as the pattern folder. For example, a
            ' file chosen in a folder named Patterns makes that folder the starting place for the
            ' next save.
            PtrnPath = s.Substring(0, s.LastIndexOf(IO.Path.DirectorySeparatorChar))   ' 最後に開いた/保存したフォルダの全パス
            My.Settings.PtrnPath = PtrnPath
        Else
            Exit Sub

        End If

        Dim sw As New IO.StreamWriter(s, True, System.Text.Encoding.Default)  'ファイル書き込み用オブジェクトの生成、追記モード
        sw.WriteLine("≪ " & iBox & " ≫" & vbCrLf & ComboBox1.Text & vbCrLf)   'テキストをファイルに出力
        sw.Close()        '後片付け

    End Sub

    ''' <summary>
    ''' Opens the chosen file with the program associated with it: through Process.Start on Windows,
    ''' through xdg-open under Mono, which does not open a document by its association. Nothing is
    ''' loaded into this form.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click

        'Patternファイル選択ボタン用
        OpenFileDialog1.FileName = "Pattern.txt" '初期指定ファイル名設定
        OpenFileDialog1.InitialDirectory = RootPath 'イニシャルディレクトリ前回の指定に
        OpenFileDialog1.DereferenceLinks = False  'リンク先の指定化
        OpenFileDialog1.Filter = "テキストファイル|*.txt" 'ファイルの種類をテキストを選択するように制限
        OpenFileDialog1.CheckFileExists = True    ' 指定したファイルフォルダの存在をチェック

        Dim res As DialogResult = OpenFileDialog1.ShowDialog()
        'ファイル名を取得する
        If res = DialogResult.OK Then
            filename = OpenFileDialog1.FileName   '選択されたファイルのファイル名を取得
            RootPath = filename.Substring(0, filename.LastIndexOf(IO.Path.DirectorySeparatorChar))  'その部分を代入
            My.Settings.RootPath = RootPath
            ' Chooses how to hand the file to the desktop: Process.Start with the path on Windows,
            ' or xdg-open with the path in quotes on a Unix platform.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                System.Diagnostics.Process.Start("xdg-open", """" & filename & """")  'Mono は関連付けで開かないので xdg-open に渡す
            Else
                System.Diagnostics.Process.Start(filename)  'ファイルをテキストエディタで開く
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Downloads the URL into TextBox1. First it decodes with SetType, which is "UTF-8" in Auto
    ''' mode. Then it reads the charset declared in the HTML, and in Auto mode it downloads the page
    ''' a second time in that charset when the name differs and matches an entry in ComboBox2. The
    ''' progress label is shown for the whole operation.
    ''' </summary>
    Public Sub WebNabigate(filename As String)
        'WebからHTML情報を読み込む　エラーチェックを追加
        'charset に対応する
        'filename をurlとして読み込む
        Dim mc As MatchCollection
        Dim Pattern As String
        Dim chang As Boolean
        'HttpWebResponse を使ってHTMLソースを取得
        'System.Net.HttpWebRequest を作成する
        Label4.Visible = True  'Now working Message ON
        Application.DoEvents()
        Try
            ' The request sends the fixed browser-style user agent held in U_Agent with every
            ' request.
            Dim hRequest As System.Net.HttpWebRequest =
                    DirectCast(System.Net.WebRequest.Create(filename), System.Net.HttpWebRequest)
            hRequest.UserAgent = U_Agent
            'URLを指定して応答を返す
            Dim hResponse As System.Net.WebResponse = hRequest.GetResponse()
            resStream = hResponse.GetResponseStream()
            'コンボボックスで指定した文字群で読み込み処理をする
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(SetType)  'ロードする際の文字群指定
            sr = New System.IO.StreamReader(resStream, enc)
            TextBox1.Text = sr.ReadToEnd()   ' 取得したhtmlソースを読み込む
            sr.Close()   '接続を解放する
            ' The empty branches in (?:"||') make the quote optional, so charset=utf-8,
            ' charset="utf-8" and charset='utf-8' all capture utf-8. Only the first declaration in
            ' the page is used.
            Pattern = "charset=(?:""||')([^""'>]+)(?:""||').*?>"
            mc = PaternMatch(Pattern, TextBox1.Text)
            If mc.Count > 0 Then
                ThisType = mc(0).Groups(1).Value       'html文のcharsetが設定している文字表現この文字型で読み込んでみる
            Else
                ThisType = "utf-8"      'charset 記述がない時は utf-8 と判断
            End If
            ' The comparison is case-sensitive. In Auto mode SetType is "UTF-8", so a page that
            ' declares "utf-8", or one with no charset at all (taken as "utf-8"), counts as
            ' different and is downloaded again below.
            If ThisType = SetType Then
                chang = False
            Else
                chang = True
            End If
        Catch ex As System.Exception   'エラーの場合はメッセージを表示して終了
            TextBox1.Text = vbCrLf & "   html の読み込みに失敗しました。"
            filename = ""
            ToolStripTextBox1.Text = ""
            Label4.Visible = False  'Now working Message OFF
            Application.DoEvents()
            Exit Sub
        End Try

        'charset読み込みで設定文字群と異なる場合の処理
        If chang = True And AutoCharset Then  'オートで設定されている時
            ThisType = ThisType.ToLower     'デコード文字列を小文字に
            If Not ThisType = "" Then '何か入れていた場合（大文字、小文字対応）
                ' FindString is a case-insensitive prefix search of ComboBox2's items and acts
                ' only as a gate: a declared name that matches no item start (for example
                ' windows-1252) keeps the first download. The name actually passed to GetEncoding
                ' is the declared one, lowered.
                If Not ComboBox2.FindString(ThisType) = -1 Then
                    Try
                        Dim hRequest As System.Net.HttpWebRequest =
                            DirectCast(System.Net.WebRequest.Create(filename), System.Net.HttpWebRequest)
                        hRequest.UserAgent = U_Agent
                        'URLを指定して応答を返す
                        Dim hResponse As System.Net.WebResponse = hRequest.GetResponse()
                        resStream = hResponse.GetResponseStream()
                        'html文のcharsetで指定された文字群で読み込み処理をする
                        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(ThisType)  'ロードする際の文字群指定
                        sr = New System.IO.StreamReader(resStream, enc)
                        TextBox1.Text = sr.ReadToEnd()   ' 取得したhtmlソースを読み込む
                        sr.Close()   '接続を解放する
                    Catch ex As System.Exception   '読み直せない場合はメッセージを表示
                        TextBox1.Text = vbCrLf & "   html の読み込みに失敗しました。"
                        filename = ""
                        ToolStripTextBox1.Text = ""
                    End Try
                End If
            End If

        End If

        Label4.Visible = False  'Now working Message OFF
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Toggles whether the window stays on top, marks the button yellow while it does, and saves
    ''' the state for the next start.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        'Form1の 最前面表示のON/OFFの切り替え
        If Me.TopMost Then
            Me.TopMost = False
            ToolStripButton5.BackColor = Color.Empty  'ボタンの背景色を初期値にもどす
        Else ' 最前面表示でなければ
            Me.TopMost = True
            ToolStripButton5.BackColor = Color.Yellow    'ボタンの背景色を黄色で設定
        End If
        My.Settings.MeTopMost = Me.TopMost           '最前面設定を保存
    End Sub

    ''' <summary>
    ''' Shows a reading of the pattern: the text returned by Analysis.StartAnalysis, a fixed legend,
    ''' then Analysis.ResultString. TextBox3 is reset before the reading is written.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        '正規表現パターンを読み解く
        'クラスを作成する
        Dim anlys As New Analysis
        If ComboBox1.Text = "" Then
            'マッチング検査パターンがない場合は終了
            Exit Sub
        End If
        Try

            TextBox3.Text = ""
            '正規表現パターンのチェック
            If Not Check(ComboBox1.Text) Then
                '結果NGの時
                TextBox3.AppendText(CheckComment)
                TextBox3.AppendText("-----------------------------" & vbCrLf)
            End If
            '読み解き表示
            Label3.Text = "正規表現解釈"

            anlys.Pattren = ComboBox1.Text
            Dim buff As String = anlys.StartAnalysis  '正規表現パターンを読み下したものを返す
            TextBox3.Text = ""
            TextBox3.Text = "≪解釈≫　縦方向に読み下し　▼▲:キャプチャ範囲" & vbCrLf
            ' Ensures a blank line between the heading and the reading when the reading does not
            ' already start with a line break.
            If Not buff.StartsWith(vbCrLf) Then
                TextBox3.Text = TextBox3.Text & vbCrLf
            End If
            buff = buff.Replace("∈", "")       'Group欄の表示に使われている文字"∈"を消去

            ' Removes trailing CR and LF characters one at a time. For example, "x" followed by
            ' CRLF becomes "x", so exactly one CRLF is added back before the separator.
            While Mid(buff, buff.Length, 1) = vbCr Or Mid(buff, buff.Length, 1) = vbLf  '末尾の改行コードを消去
                buff = buff.Substring(0, buff.Length - 1)
            End While
            '解釈表示
            TextBox3.Text = TextBox3.Text & buff & vbCrLf

            TextBox3.Text = TextBox3.Text & "-------------------------------------------------" & vbCrLf
            TextBox3.Text = TextBox3.Text & "モデル表記凡例" & vbCrLf & "【 】" & vbTab & "キャプチャグループ" & vbCrLf & "（ ）" & vbTab & "非キャプチャグループ" & vbCrLf & "≪ ≫" & vbTab & "グループ/Blockの名前" & vbCrLf &
                " [ ]" & vbTab & "文字群/文字種" & vbCrLf & " { }" & vbTab & "文字数,回数,特殊 {.～少}の少は最少マッチ" & vbCrLf & "-------------------------------------------------" & vbCrLf & vbCrLf & anlys.ResultString & vbCrLf & vbCrLf
            CaretText3()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' A rough bracket balance check on the pattern. It returns False with a reason in CheckComment
    ''' when ( ), [ ], &lt; &gt; or { } do not pair up, skipping a bracket right after a backslash
    ''' and anything inside a character class. It does not parse the regular expression; the Regex
    ''' constructor has the final say.
    ''' </summary>
    Private Function Check(Patterns As String) As Boolean
        'Patternの書式をチェック　正しい時True 正しくない時False
        Dim pos As Integer
        ' One running count per bracket kind: an opener adds 1 and a closer subtracts 1. A
        ' positive count means closers are missing, and a negative one means there are extra
        ' closers.
        Dim pCount(3) As Integer ' ( ) 0, [ ] 1, < > 2, { } 3
        Dim pFlg As Boolean = False
        Dim snC, pnt As Integer

        ' The first character is handled separately because the loop below looks at the character
        ' before each position, and Mid is 1-based, so position 1 has no previous character.
        Select Case Mid(Patterns, 1, 1)
            Case "("
                pCount(0) += 1
            Case ")"
                pCount(0) -= 1
            Case "["
                pCount(1) += 1
            Case "]"
                pCount(1) -= 1
            Case "<"
                pCount(2) += 1
            Case ">"
                pCount(2) -= 1
            Case "{"
                pCount(3) += 1
            Case "}"
                pCount(3) -= 1
        End Select

        CheckComment = ""  'チェック結果コメントをクリア
        '個数のチェック
        Dim lngth As Integer = Patterns.Length
        ' pFlg is True between an unescaped "[" and its "]", and while it is set the other bracket
        ' kinds are not counted.
        For pos = 2 To lngth
            Select Case Mid(Patterns, pos, 1)
                Case "("
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = False Then  '前にエスケープがなく[]内でないとき
                        pCount(0) += 1
                    End If
                Case ")"
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = False Then      '前にエスケープがなく[]内でないとき
                        pCount(0) -= 1
                    End If
                Case "["
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = False Then     '前にエスケープがなく[]内でないとき
                        pCount(1) += 1
                        snC = pos
                        Do
                            ' pos is the 1-based position of "[", so used as a 0-based start it
                            ' begins the search just after it. Mid(Patterns, pnt, 1) is the
                            ' character before the found "]", and the search repeats while that is
                            ' a backslash. For example, "a[b]" finds "]" at index 3 with "b"
                            ' before it, so the class is open and pos 4 closes it.
                            pnt = Patterns.IndexOf("]", snC)  '閉じ括弧を検索
                            If pnt = -1 Then
                                'グループ内の閉じかっこが見つからない
                                Exit Do
                            End If
                            snC = pnt + 1
                        Loop While Mid(Patterns, pnt, 1) = "\"   ' 閉じ括弧の前がエスケープ文字の場合ループ
                        If pnt > 0 Then
                            pFlg = True    '文字群内の開始
                        Else
                            'グループが閉じられていない時 pnt = -1
                            CheckComment = "グループが閉じていません" & vbCrLf
                            Return False
                        End If
                    End If
                Case "]"
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = True Then      '前にエスケープがなく[]内であること
                        pCount(1) -= 1
                        pFlg = False
                    End If
                Case "<"
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = False Then  '前にエスケープがなく[]内でないとき
                        pCount(2) += 1
                    End If
                Case ">"
                    ' Inside a character class ">" is ignored. Outside one, a ">" that follows "?"
                    ' always lowers the count, and any other ">" lowers it unless a backslash
                    ' comes before it.
                    If pFlg = False Then '[]内でないとき
                        If Mid(Patterns, pos - 1, 1) = "?" And Not Mid(Patterns, pos - 1, 1) = "(" Then
                            pCount(2) -= 1
                        ElseIf Not Mid(Patterns, pos - 1, 1) = "\" Then '前がエスケープ文字でない
                            pCount(2) -= 1
                        End If
                    End If
                Case "{"
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = False Then    '前にエスケープがなく[]内でないとき
                        pCount(3) += 1
                    End If
                Case "}"
                    If Not Mid(Patterns, pos - 1, 1) = "\" And pFlg = False Then   '前にエスケープがなく[]内でないとき
                        pCount(3) -= 1
                    End If
            End Select
        Next

        ' Each unbalanced kind adds a line to the reason. For example, "(a" leaves count 0 at 1
        ' and reports one ")" missing, and "a)]" reports one ")" extra. The "]" in "a)]" is not
        ' counted, because a "]" only counts inside a class.
        If pCount(0) = 0 And pCount(1) = 0 And pCount(2) = 0 And pCount(3) = 0 Then
            Return True
        Else
            CheckComment = CheckComment & "カッコの数が合いません。" & vbCrLf
            If pCount(0) > 0 Then
                CheckComment = CheckComment & " 　  ) " & pCount(0).ToString & "個 不足" & vbCrLf
            End If
            If pCount(0) < 0 Then
                CheckComment = CheckComment & " 　  ) " & (pCount(0) * -1).ToString & "個 過多" & vbCrLf
            End If
            If pCount(1) > 0 Then
                CheckComment = CheckComment & " 　  ] " & pCount(1).ToString & "個 不足" & vbCrLf
            End If
            If pCount(1) < 0 Then
                CheckComment = CheckComment & " 　  ] " & (pCount(1) * -1).ToString & "個 過多" & vbCrLf
            End If
            If pCount(2) > 0 Then
                CheckComment = CheckComment & "　  > " & pCount(2).ToString & "個 不足" & vbCrLf
            End If
            If pCount(2) < 0 Then
                CheckComment = CheckComment & "　  > " & (pCount(2) * -1).ToString & "個 過多" & vbCrLf
            End If
            If pCount(3) > 0 Then
                CheckComment = CheckComment & "　  } " & pCount(3).ToString & "個 不足" & vbCrLf
            End If
            If pCount(3) < 0 Then
                CheckComment = CheckComment & "　  } " & (pCount(3) * -1).ToString & "個 過多" & vbCrLf
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Opens the shared Form2 dialog to build a pattern and takes its result back through Form2's
    ''' Tag and My.Settings.CapPattern. Any exception is shown in a message box.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Try
            Dim capKey As String = My.Settings.CapKey
            ' CapKey is the text last found by the Find button. When there is one, Form2 is
            ' preloaded with the saved front text, rear text, tag-mode radio buttons and that key,
            ' and its Tag is set to "Tag"; otherwise the key box and Tag are cleared.
            If Not capKey = "" Then
                GenReg.TextBox6.Text = My.Settings.CapFront
                GenReg.TextBox7.Text = My.Settings.CapRear
                GenReg.RadioButton1.Checked = My.Settings.Tag1
                GenReg.RadioButton2.Checked = My.Settings.Tag2
                GenReg.TextBox5.Text = capKey
                GenReg.Tag = "Tag"
            Else
                GenReg.TextBox5.Text = ""
                GenReg.Tag = ""  '呼び出し前にTagをキャンセル
            End If
            ' The current pattern is stored before the dialog opens, so afterwards a change in
            ' CapPattern shows that Form2 produced something new.
            My.Settings.CapPattern = ComboBox1.Text
            GenReg.ShowDialog()
            ' The pattern box is replaced only when Form2 left a non-empty Tag and CapPattern no
            ' longer equals the current pattern. The new pattern is then stored as CapPattern for
            ' the next opening.
            If Not GenReg.Tag = "" And Not My.Settings.CapPattern = ComboBox1.Text Then
                ComboBox1.Text = GenReg.Tag  '作成後OKボタンの時  Form2からタグに入って帰ってきた
                My.Settings.CapPattern = ComboBox1.Text
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Runs a pattern case-insensitively in multiline mode with no timeout. WebNabigate uses it to
    ''' find the charset declaration in downloaded HTML.
    ''' </summary>
    Public Function PaternMatch(ByVal Pattern As String, ByVal html As String) As MatchCollection

        Dim reg As New Regex(Pattern, RegexOptions.IgnoreCase Or RegexOptions.Multiline) 'Regexオブジェクトと検索パターンを設定
        Return reg.Matches(html)

    End Function

    ''' <summary>
    ''' Public entry point that opens a fresh Form2 with the given line in its first text box.
    ''' Whatever non-empty pattern it leaves in Tag replaces the pattern box.
    ''' </summary>
    Public Sub GeneratePattern(StringLine As String)
        Dim GenForm As New Form2
        GenForm.TextBox1.Text = StringLine
        GenForm.ShowDialog()
        If Not GenForm.Tag = "" Then
            ComboBox1.Text = GenForm.Tag
        End If
    End Sub

    ''' <summary>
    ''' Public entry point that only puts the given pattern into the combo box. Nothing is run until
    ''' the user starts a match or a reading.
    ''' </summary>
    Public Sub AnalysisPattern(StringLine As String)

        ComboBox1.Text = StringLine
    End Sub
    ''' <summary>
    ''' "None" clears every option flag and its tick, then saves. The same state is also reached
    ''' through SavingStatus whenever the user unticks the last option.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ToolStripMenuItem1.Checked = True
        None = True
        ToolStripMenuItem2.Checked = False
        SingleLine = False
        ToolStripMenuItem3.Checked = False
        Multi = False
        ToolStripMenuItem4.Checked = False
        Capital = False
        ToolStripMenuItem5.Checked = False
        Space = False
        ToolStripMenuItem6.Checked = False
        Explicit = False
        ToolStripMenuItem7.Checked = False
        Right2Left = False
        ToolStripMenuItem8.Checked = False
        Culture = False
        ToolStripMenuItem9.Checked = False
        ECMAS = False
        ToolStripMenuItem10.Checked = False
        Compile = False
        SavingStatus()
    End Sub

    ''' <summary>
    ''' SingleLine and Multiline are handled as a pair. Unticking SingleLine switches to Multiline,
    ''' and ticking it turns off Multiline, None and ECMAScript.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        If ToolStripMenuItem2.Checked Then    'SingleLine チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem2.Checked = False
            SingleLine = False
            ToolStripMenuItem3.Checked = True
            Multi = True
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem2.Checked = True
            SingleLine = True
            ToolStripMenuItem3.Checked = False
            Multi = False
            ToolStripMenuItem9.Checked = False   'ECMAScriptも未選択に
            ECMAS = False
        End If
        SavingStatus()
    End Sub

    ''' <summary>
    ''' Mirrors the SingleLine handler. Unticking Multiline selects SingleLine and also turns off
    ''' ECMAScript, while ticking it turns off SingleLine and None.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click

        If ToolStripMenuItem3.Checked Then  'Muliti-Line チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem3.Checked = False
            Multi = False
            ToolStripMenuItem2.Checked = True
            SingleLine = True
            ToolStripMenuItem9.Checked = False   'ECMAScriptも未選択に
            ECMAS = False
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem2.Checked = False
            SingleLine = False
            ToolStripMenuItem3.Checked = True
            Multi = True
        End If
        SavingStatus()
    End Sub

    ''' <summary>
    ''' IgnoreCase is the one option that is never turned off by ECMAScript or by ticking
    ''' ECMAScript, so the two can be combined.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        If ToolStripMenuItem4.Checked Then  '大小文字を区別しない チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem4.Checked = False
            Capital = False
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem4.Checked = True
            Capital = True
        End If
        SavingStatus()
    End Sub

    ''' <summary>
    ''' The handlers for IgnorePatternWhitespace, ExplicitCapture, RightToLeft and CultureInvariant
    ''' each turn off ECMAScript when ticked. The Regex constructor rejects ECMAScript combined with
    ''' any of these, so the rule keeps the option set one it accepts.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If ToolStripMenuItem5.Checked Then  'パターン内空白を無視する チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem5.Checked = False
            Space = False
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem5.Checked = True
            Space = True
            ToolStripMenuItem9.Checked = False   'ECMAScriptは未選択に
            ECMAS = False
        End If
        SavingStatus()
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        If ToolStripMenuItem6.Checked Then  '名無しはキャプチャしない チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem6.Checked = False
            Explicit = False
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem6.Checked = True
            Explicit = True
            ToolStripMenuItem9.Checked = False   'ECMAScriptも未選択に
            ECMAS = False
        End If
        SavingStatus()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        If ToolStripMenuItem7.Checked Then  '右から左に検索する チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem7.Checked = False
            Right2Left = False
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem7.Checked = True
            Right2Left = True
            ToolStripMenuItem9.Checked = False   'ECMAScriptも未選択に
            ECMAS = False
        End If
        SavingStatus()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        If ToolStripMenuItem8.Checked Then  '言語カルチャを無視する チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem8.Checked = False
            Culture = False
        Else
            ToolStripMenuItem1.Checked = False
            None = False
            ToolStripMenuItem8.Checked = True
            Culture = True
            ToolStripMenuItem9.Checked = False   'ECMAScriptも未選択に
            ECMAS = False
        End If
        SavingStatus()
    End Sub

    ''' <summary>
    ''' Ticking ECMAScript clears SingleLine, IgnorePatternWhitespace, ExplicitCapture, RightToLeft,
    ''' CultureInvariant, Compiled and None, and forces Multiline on. IgnoreCase is left as it was.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        If ToolStripMenuItem9.Checked Then  'ECMA-262   チェックメニューが選択中ならクリックでチェック解除

            ToolStripMenuItem9.Checked = False
            ECMAS = False

        Else   'Multi-Line選択
            None = False
            ToolStripMenuItem1.Checked = False
            SingleLine = False
            ToolStripMenuItem2.Checked = False
            Multi = True
            ToolStripMenuItem3.Checked = True
            Space = False
            ToolStripMenuItem5.Checked = False
            Explicit = False
            ToolStripMenuItem6.Checked = False
            Right2Left = False
            ToolStripMenuItem7.Checked = False
            Culture = False
            ToolStripMenuItem8.Checked = False
            ECMAS = True
            ToolStripMenuItem9.Checked = True
            Compile = False
            ToolStripMenuItem10.Checked = False

        End If
        SavingStatus()
    End Sub

    ''' <summary>
    ''' Ticking Compiled turns off ECMAScript. This handler does not clear None, but SavingStatus
    ''' only ever sets None on, never off.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        If ToolStripMenuItem10.Checked Then  'Compileされた正規表現 チェックメニューが選択中ならクリックでチェック解除
            ToolStripMenuItem10.Checked = False
            Compile = False
        Else
            ToolStripMenuItem10.Checked = True
            Compile = True
            ToolStripMenuItem9.Checked = False   'ECMAScriptも未選択に
            ECMAS = False
        End If
        SavingStatus()
    End Sub

    ''' <summary>
    ''' Writes every option flag to settings. When all nine options are off, it ticks None and sets
    ''' it True before saving, so the menu never shows an empty option set.
    ''' </summary>
    Private Sub SavingStatus()
        My.Settings.SingleLine = SingleLine
        My.Settings.Multi = Multi
        My.Settings.Capital = Capital
        My.Settings.Space = Space
        My.Settings.Explicit = Explicit
        My.Settings.Right2Left = Right2Left
        My.Settings.Culture = Culture
        My.Settings.ECMAS = ECMAS
        My.Settings.Compile = Compile

        If Not SingleLine And Not Multi And Not Capital And Not Space And Not Explicit And Not Right2Left And Not Culture And Not ECMAS And Not Compile Then
            ToolStripMenuItem1.Checked = True
            None = True
        End If
        My.Settings.None = None

    End Sub

    ''' <summary>
    ''' Escape sets Halt, which the match loop in ToolStripButton1_Click reads after each match. The
    ''' flag is cleared only when the next match run starts.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Halt = True
            Case Else
                '処理なし
        End Select
    End Sub

    ''' <summary>
    ''' Opens the reference window without a modal wait, and it inherits this form's topmost state
    ''' so it is not hidden behind it.
    ''' </summary>
    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        'クイックリファレンスの表示
        Dim QuickReference As New Form4

        Try
            QuickReference.Text = "Quick Reference　.NET Framework の正規表現 - クイック リファレンス"
            QuickReference.TopMost = Me.TopMost
            QuickReference.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Polls the clipboard and acts only when its text has changed since the last tick, so the same
    ''' copied text is handled once. The chosen radio button decides whether the text is loaded as a
    ''' URL, run as a pattern, read as a pattern, or ignored.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        'Clip BoardにURLまたはPtternが現れたら読込、または実行
        If ClipedText <> Clipboard.GetText Then
            ClipedText = Clipboard.GetText
            If CheckBox1.Checked Then 'クリップボードからの入力が有効なら
                If RadioButton1.Checked Then
                    'Clipboardの内容をhtml情報取得
                    If ClipedText.StartsWith("http://") Then
                        ToolStripTextBox1.Text = ClipedText
                        WebToolStripMenuItem.PerformClick()
                    End If
                ElseIf RadioButton2.Checked Then
                    '読込 matching
                    ComboBox1.Text = ClipedText
                    ToolStripButton1.PerformClick()   'パターンマッチング開始
                ElseIf RadioButton3.Checked Then
                    ComboBox1.Text = ClipedText
                    ToolStripButton6.PerformClick()   '正規表現の読み解き
                ElseIf RadioButton4.Checked Then
                    '何もしない

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Taking the clipboard's current text when watching is switched on means text copied earlier
    ''' is not acted on; only later copies trigger. RadioButton4 is not enabled or disabled here.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        'clip board 入力チェックボックス選択処理
        If CheckBox1.Checked Then
            ClipedText = Clipboard.GetText
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            RadioButton3.Enabled = True
            Timer1.Start()  'タイマー作動
        Else
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
            Timer1.Stop()  'タイマー停止
        End If
        My.Settings.ClipBoard = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Each clipboard-mode radio button stores its number, 0 to 3, which Form1_Load maps back to a
    ''' button.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        My.Settings.Shift = 0
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        My.Settings.Shift = 1
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        My.Settings.Shift = 2
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        My.Settings.Shift = 3
    End Sub

    ''' <summary>
    ''' Adds the current pattern to the list unless an entry with exactly the same text exists. In
    ''' arrival order the newest goes to the top; when sorted, the list places it. The list is only
    ''' saved to settings when Button3 is clicked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '登録ボタンクリック時の処理
        'ComboBoxにパターンが登録されていない時に登録
        Try
            If ComboBox1.FindStringExact(ComboBox1.Text) = -1 Then  '登録無い時
                If Not ComboBox1.Sorted Then           '着順時は先頭に挿入
                    ComboBox1.Items.Insert(0, ComboBox1.Text)
                Else
                    ComboBox1.Items.Add(ComboBox1.Text)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Switches the list between sorted and arrival order and then reselects the entry equal to the
    ''' current text; the index is -1 if it is not in the list. Turning sorting off keeps the
    ''' present order, and only entries added later go to the top.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'ソートボックスのソートの切り替え（ボタンクリック時）

        Dim sotingString As String = ComboBox1.Text
        Try
            Escape = True   'ソート切替中ならESC無視
            If ComboBox1.Sorted Then       'Sort指定されていれば
                ComboBox1.Sorted = False    'sort 切替
                Button2.Text = "着順"
                Button2.BackColor = System.Drawing.SystemColors.ButtonFace
            Else
                ComboBox1.Sorted = True    'sort 切替
                Button2.Text = "昇順"
                Button2.BackColor = System.Drawing.SystemColors.Info
            End If
            ' The selected index has to be looked up again because the entry moves when the list
            ' is sorted.
            ComboBox1.SelectedIndex = ComboBox1.FindStringExact(sotingString)  '切替後のindex値を設定
            My.Settings.Sort = ComboBox1.Sorted   'Sort状況を保存
            Escape = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Joins all entries with line feeds into My.Settings.Paterns, which Form1_Load reads back.
    ''' Substring(1) drops the leading line feed, and an empty list stores "".
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        '保存ボタンクリック時の処理
        'ComboBoxのPatternをSettings.Patternに入力

        Dim i As Integer
        Dim buff As String

        Try
            buff = ""
            If ComboBox1.Items.Count >= 1 Then
                For i = 0 To ComboBox1.Items.Count - 1
                    buff = buff & vbLf & ComboBox1.Items(i)
                Next
                buff = buff.Substring(1)
            End If
            My.Settings.Paterns = buff
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Removes the entry that exactly equals the current text, if there is one, and then selects
    ''' the first entry.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        '削除ボタンクリック時の処理

        Try
            If ComboBox1.FindStringExact(ComboBox1.Text) > -1 Then    'コンボボックスに登録されている場合　　その登録を削除
                ComboBox1.Items.RemoveAt(ComboBox1.FindStringExact(ComboBox1.Text))
            End If
            ' With no entries left, this assignment throws, and the Catch shows the message.
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Opens a local .html file into TextBox1, remembers its folder and path for the next start,
    ''' and disables the reload button, which applies only to URLs.
    ''' </summary>
    Private Sub HtmlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HtmlToolStripMenuItem.Click
        'ツールストリップボタンHtml読込クリック
        OpenFileDialog1.FileName = filename '初期指定ファイル名設定
        OpenFileDialog1.InitialDirectory = RootPath 'イニシャルディレクトリ前回の指定に
        OpenFileDialog1.DereferenceLinks = False  'リンク先の指定化
        OpenFileDialog1.Filter = "テキストファイル|*.html" 'ファイルの種類をhtmlを選択するように制限
        OpenFileDialog1.CheckFileExists = True    ' 指定したファイルフォルダの存在をチェック

        Dim res As DialogResult = OpenFileDialog1.ShowDialog()
        'ファイル名を取得する
        If res = DialogResult.OK Then
            filename = OpenFileDialog1.FileName   '選択されたファイルのファイル名を取得
            ToolStripTextBox1.Text = filename
        Else
            Exit Sub
        End If
        'サーバーでなく、ファイルから読み込む場合のhtmlフォルダ名を格納
        RootPath = filename.Substring(0, filename.LastIndexOf(IO.Path.DirectorySeparatorChar))
        ' The folder is everything before the last directory separator in the chosen path.
        My.Settings.RootPath = RootPath
        My.Settings.filename = filename
        readFile() 'ファイルを読み込む
        ToolStripButton3.Enabled = False    'url再取得ボタン非表示
    End Sub

    ''' <summary>
    ''' When the path box holds an http or https address, the page is fetched. Otherwise the user
    ''' picks a .URL shortcut file, whose address LoadShortcut then fetches.
    ''' </summary>
    Private Sub WebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebToolStripMenuItem.Click

        'ツールストリップボタンweb読込クリック
        If ToolStripTextBox1.Text.StartsWith("http") Then    'サイトが指定されている場合そのサイトから読み込み
            My.Settings.filename = ToolStripTextBox1.Text
            WebNabigate(ToolStripTextBox1.Text)
            ToolStripButton3.Enabled = True    'url再取得ボタン表示
        Else
            OpenFileDialog1.InitialDirectory = RootPath 'イニシャルディレクトリ前回の指定に
            OpenFileDialog1.DereferenceLinks = False  'リンク先の指定化
            OpenFileDialog1.Filter = "テキストファイル|*.URL" 'ファイルの種類をURLを選択するように制限
            OpenFileDialog1.CheckFileExists = True    ' 指定したファイルフォルダの存在をチェック
            Dim res As DialogResult = OpenFileDialog1.ShowDialog()
            'ファイル名を取得する
            If res = DialogResult.OK Then
                filename = OpenFileDialog1.FileName   '選択されたファイルのファイル名を取得
                RootPath = filename.Substring(0, filename.LastIndexOf(IO.Path.DirectorySeparatorChar))  'その部分を代入
                My.Settings.RootPath = RootPath
                LoadShortcut()
            Else
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fetches the URL in the path box again after clearing both text boxes. Anything not starting
    ''' with "http" is ignored.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        'webの再読み込み

        If ToolStripTextBox1.Text.StartsWith("http") Then
            TextBox1.Text = ""
            TextBox3.Text = ""
            My.Settings.filename = ToolStripTextBox1.Text
            WebNabigate(ToolStripTextBox1.Text)    'htmlファイルを読み込む
            ToolStripButton3.Enabled = True   'url再取得ボタン表示
        End If

    End Sub

    ''' <summary>
    ''' Saves TextBox1 to a file chosen by the user, starting from the current path and offering an
    ''' .html filter when the path contains "html". Empty text is not saved.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        ' The IsNot Nothing test comes first, because filename is unset until a file or URL has
        ' been loaded.
        If filename IsNot Nothing AndAlso filename.Contains("html") Then
            SaveFileDialog1.Filter = "htmlファイル|*.html"   'ファイルの種類をhtmlを選択するように制限
        Else
            SaveFileDialog1.Filter = "すべてのファイル|*.*"   'ファイルの種類を制限しない
        End If
        SaveFileDialog1.FileName = filename '初期指定ファイル名設定
        SaveFileDialog1.InitialDirectory = RootPath 'イニシャルディレクトリ前回の指定に
        '既に存在するファイル名を指定したとき警告する
        SaveFileDialog1.OverwritePrompt = True
        'ダイアログを閉じる前に現在のディレクトリを復元するようにする
        SaveFileDialog1.RestoreDirectory = True

        Dim res As DialogResult = SaveFileDialog1.ShowDialog()
        'ファイル名を取得する
        If res = DialogResult.OK Then
            filename = SaveFileDialog1.FileName   '選択されたファイルのファイル名を取得
            '保存先フォルダ名を格納
            RootPath = filename.Substring(0, filename.LastIndexOf(IO.Path.DirectorySeparatorChar))  'その部分を代入
            My.Settings.RootPath = RootPath
            'ファイルセーブ
            SaveFile()
        End If
    End Sub

    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click
        'FilePath/URL欄をクリア
        ToolStripTextBox1.Text = ""
        ToolStripButton3.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes the URL in the path box as a two-line shortcut: the [InternetShortcut] header, then
    ''' the bare URL. This is the layout LoadShortcut reads back.
    ''' </summary>
    Private Sub ShortcutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShortcutToolStripMenuItem.Click
        'urlをファイルにshortcut でセーブ

        If Not ToolStripTextBox1.Text.StartsWith("http") Then
            Exit Sub
        End If

        SaveFileDialog1.Filter = "ShortCutファイル|*.URL"   'ファイルの種類をURLを選択するように制限
        SaveFileDialog1.InitialDirectory = RootPath 'イニシャルディレクトリ前回の指定に
        '既に存在するファイル名を指定したとき警告する
        SaveFileDialog1.OverwritePrompt = True
        'ダイアログを閉じる前に現在のディレクトリを復元するようにする
        SaveFileDialog1.RestoreDirectory = True

        Dim res As DialogResult = SaveFileDialog1.ShowDialog()
        'ファイル名を取得する
        If res = DialogResult.OK Then
            filename = SaveFileDialog1.FileName   '選択されたファイルのファイル名を取得
            'ファイルセーブ
            Dim sw As New IO.StreamWriter(filename, False, System.Text.Encoding.Default)  'ファイル書き込み用オブジェクトの生成
            sw.WriteLine("[InternetShortcut]")
            sw.WriteLine(ToolStripTextBox1.Text)
            sw.Close()        '後片付け

        End If
    End Sub

    ''' <summary>
    ''' Plain-text search of TextBox1 for the combo box text, stepping forward one occurrence per
    ''' click. Matching holds the last found index and is -1 when no search is in progress. For
    ''' example, in "abcabc" a search for "bc" selects index 1 and then index 4; after that, clicks
    ''' do nothing until Button6 resets it.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        'Find　単語検索ボタン
        'テキストボックス1で選択した文字列を検索対象としてフォーカスを移動

        If Not TextBox1.SelectedText = "" And Matching = -1 Then   'テキストが選択されていて、検索中でなければ
            ComboBox1.Text = TextBox1.SelectedText
        End If

        If ComboBox1.Text = "" Then '入力なしなら終了
            Exit Sub
        End If

        Try
            '検索対象テキストの最終を過ぎていれば検索しない
            'Find 走査開始処理
            If Matching < TextBox1.Text.Length - ComboBox1.Text.Length Then

                ' The search starts one character after the last hit, so a search starting from -1
                ' begins at 0. A miss sets Matching back to -1, so the next click starts again
                ' from the top.
                Matching = TextBox1.Text.IndexOf(ComboBox1.Text, Matching + 1)   '存在場所を返す -1:マッチングなし

                If Matching > -1 Then
                    'Find･マッチングしたtextをSelect
                    TextBox1.SelectionStart = Matching
                    TextBox1.SelectionLength = ComboBox1.Text.Length
                    TextBox1.ScrollToCaret()
                    TextBox1.Focus()
                    Button6.BackColor = Color.Red
                    Button6.ForeColor = Color.White
                    My.Settings.CapKey = ComboBox1.Text
                Else
                    Button6.BackColor = System.Drawing.SystemColors.Info
                    Button6.ForeColor = System.Drawing.SystemColors.ControlText
                    My.Settings.CapKey = ""
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Ends a Find search: Matching returns to -1, so the next Find starts from the top and may
    ''' take a new selection as its text, and the button's highlight is cleared.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        '単語検索の終了
        Matching = -1
        Button6.BackColor = System.Drawing.SystemColors.Info
        Button6.ForeColor = System.Drawing.SystemColors.ControlText

    End Sub
    ''' <summary>
    ''' The charset box shares its place with the pattern box, so it is brought to the front while
    ''' its list is open and the pattern box is brought back when it closes.
    ''' </summary>
    Private Sub ComboBox2_DropDown(sender As Object, e As EventArgs) Handles ComboBox2.DropDown
        'font-charset コンボボックスがオープンしたときの処理
        ComboBox2.BringToFront()
    End Sub

    Private Sub ComboBox2_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox2.DropDownClosed
        'font-charset コンボボックスがクローズしたときの処理
        ComboBox1.BringToFront()
    End Sub
    ''' <summary>
    ''' Auto (index 0) sets a provisional "UTF-8" and lets WebNabigate follow the page's charset;
    ''' any other entry is used as the fixed encoding name. The change applies to the next download,
    ''' not to text already loaded.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        'Encording characterセットが変更された
        If Initial Then Exit Sub   'formload中は無視
        If ComboBox2.SelectedIndex = 0 Then
            SetType = "UTF-8"
            AutoCharset = True
        Else
            SetType = ComboBox2.SelectedItem()
            AutoCharset = False
        End If
        My.Settings.Combo2Index = ComboBox2.SelectedIndex  '前回使用の文字群のインデックスを保存
    End Sub

    ''' <summary>
    ''' Every edit of the path box, including edits made by code, is stored as the path to reopen at
    ''' the next start.
    ''' </summary>
    Private Sub ToolStripTextBox1_TextChanged(sender As Object, e As EventArgs) Handles ToolStripTextBox1.TextChanged
        'ファイル名欄に新しい文字が入力された、または書き換わった を記録する
        My.Settings.filename = ToolStripTextBox1.Text
    End Sub


    ''' <summary>
    ''' Each timeout menu item sets MaxTimeout in milliseconds, clears every tick, saves the value
    ''' through clearCheck and then ticks itself. The new value applies to the next Regex built by
    ''' TakeMatches or TakeMatch.
    ''' </summary>
    Private Sub MsecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MsecToolStripMenuItem.Click
        'マッチングタイムアウト値を設定　1msec
        MaxTimeout = 1
        clearCheck()
        MsecToolStripMenuItem.Checked = True
    End Sub

    Private Sub MsecToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MsecToolStripMenuItem1.Click
        'マッチングタイムアウト値を設定　10msec
        MaxTimeout = 10
        clearCheck()
        MsecToolStripMenuItem1.Checked = True
    End Sub

    Private Sub MsecToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MsecToolStripMenuItem2.Click
        'マッチングタイムアウト値を設定　100msec
        MaxTimeout = 100
        clearCheck()
        MsecToolStripMenuItem2.Checked = True
    End Sub

    Private Sub MsecToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles MsecToolStripMenuItem3.Click
        'マッチングタイムアウト値を設定　1sec
        MaxTimeout = 1000
        clearCheck()
        MsecToolStripMenuItem3.Checked = True
    End Sub

    Private Sub MsecToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles MsecToolStripMenuItem4.Click
        'マッチングタイムアウト値を設定　10sec
        MaxTimeout = 10000
        clearCheck()
        MsecToolStripMenuItem4.Checked = True
    End Sub

    Private Sub MsecToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles MsecToolStripMenuItem5.Click
        'マッチングタイムアウト値を設定　100sec
        MaxTimeout = 100000
        clearCheck()
        MsecToolStripMenuItem5.Checked = True
    End Sub

    ''' <summary>
    ''' Besides unticking all six timeout items, this stores MaxTimeout, so the handlers must set
    ''' MaxTimeout before calling it.
    ''' </summary>
    Private Sub clearCheck()
        'timeout指定時の check印の消去
        MsecToolStripMenuItem.Checked = False
        MsecToolStripMenuItem1.Checked = False
        MsecToolStripMenuItem2.Checked = False
        MsecToolStripMenuItem3.Checked = False
        MsecToolStripMenuItem4.Checked = False
        MsecToolStripMenuItem5.Checked = False
        My.Settings.MaxTimeOut = MaxTimeout  '選んだタイムアウト値を保存

    End Sub

    ''' <summary>
    ''' Enter in the path box clicks the reload button, so it fetches only when the text starts with
    ''' "http".
    ''' </summary>
    Private Sub ToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        'キー入力時の処理
        If e.KeyCode = Keys.Enter Then
            'リターンキーが押されたとき
            ToolStripButton3.PerformClick()
        End If

    End Sub

End Class
