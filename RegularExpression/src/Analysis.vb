''' <summary>
''' Turns a regular-expression pattern into two Japanese descriptions: Answer, a multi-line
''' explanation built item by item, and Result, a compact one-line annotation. StartAnalysis resets
''' the shared cursor and calls Analys, which reads the pattern one character at a time. Analys
''' hands character sets to Groupe, groups to BodyGroupe and backslash sequences to Escape.
''' BodyGroupe calls Analys again for each group body, so nesting in the pattern becomes recursion,
''' and every level advances the same PtNum field. NotInsertCrLf, DelCrLf and AlignToLeft place line
''' breaks by looking at the last character already written, while GrpArea, State1, State2 and
''' NameTail carry context between the calls.
''' </summary>
Public Class Analysis
    Dim Patterns As String 'Analysis対象文字列
    ''' <summary>
    ''' One-based, because every read goes through Mid. Analys, Groupe, BodyGroupe and Escape all
    ''' advance this single field, so a callee returns with it already past whatever it consumed.
    ''' </summary>
    Dim PtNum As Integer  'Patternの分析している位置
    ''' <summary>
    ''' Counts the capturing groups opened so far, both numbered and named. Escape compares a digit
    ''' escape against it to decide between a back-reference and an octal code.
    ''' </summary>
    Dim Reference As Integer = 0
    Dim Answer As String    '最終出力
    ''' <summary>
    ''' Compact annotation built alongside Answer, either through AddResult or by direct
    ''' concatenation; read it through ResultString.
    ''' </summary>
    Dim Result As String
    ''' <summary>
    ''' True only while Groupe is writing a character set. NotInsertCrLf then returns no break, so
    ''' the whole set stays on one line.
    ''' </summary>
    Dim GrpArea As Boolean = False
    ''' <summary>
    ''' Set around the Groupe call. Escape reads it to show \b as a backspace inside a set, and
    ''' NotInsertCrLf reads it, with State2, to decide on a break after ")".
    ''' </summary>
    Dim State1 As Boolean = False
    ''' <summary>
    ''' Set around the BodyGroupe call and read by NotInsertCrLf, together with State1, when the
    ''' text ends in ")".
    ''' </summary>
    Dim State2 As Boolean = False
    ''' <summary>
    ''' Group-name delimiter state: "&lt;&gt;" or "''" while the opening delimiter is still
    ''' expected, then "&gt;" or "'" while the name is being read, and "" otherwise.
    ''' </summary>
    Dim NameTail As String = ""
    '////////////////////////////////////////////////////////////////////////////
    Public Property Pattren() As String
        Set(value As String)
            ' Must be set before StartAnalysis, which reads the pattern's length before any error
            ' handling.
            Patterns = value
        End Set
        Get
            Return Patterns
        End Get
    End Property
    '////////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property AnalysisResult As String
        Get
            Return Answer
        End Get
    End Property
    '////////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property ResultString As String
        Get
            Return Result
        End Get
    End Property
    '////////////////////////////////////////////////////////////////////////////
    Public Function StartAnalysis() As String
        ' Only these four values are reset here; every other field keeps whatever the previous run
        ' left in it.
        Answer = ""
        Result = ""
        PtNum = 1
        Reference = 0
        ' Passing the full length as Terminate makes the top-level loop run to the end of the
        ' pattern. The "＝又は＝∈" text is what gets written for each top-level "|".
        Answer = Analys(Answer, Patterns.Length(), "＝又は＝∈")
        Return Answer
    End Function
    '************************************************************************
    Private Function InsCrLf(ByVal Answer As String) As String
        ' Returns a break when the last written character is an ASCII digit, letter, space or
        ' underscore. It returns nothing for an empty Answer or while inside a character set.
        If Answer.Length = 0 Or GrpArea = True Then Return ""
        Dim topChr As Integer = Asc(Mid(Answer, Answer.Length, 1))

        If Asc("0") <= topChr And topChr <= Asc("9") Then Return vbCrLf
        If Asc("A") <= topChr And topChr <= Asc("Z") Then Return vbCrLf
        If Asc("a") <= topChr And topChr <= Asc("z") Then Return vbCrLf
        If Asc(" ") = topChr Then Return vbCrLf
        If Asc("_") = topChr Then Return vbCrLf
        Return ""
    End Function
    '************************************************************************
    Private Function NotInsertCrLf(ByVal Answer As String, ByVal topChr As String) As String
        ' Decides whether a new item, whose first character is topChr, starts on a new line; the
        ' item itself is not written here. The checks run in order: markers that open an item
        ' first, then rules keyed on Answer's last character. For "ab" the "b" gets "", because
        ' "a" is printable ASCII, so plain literals stay on one line.
        If Answer = "" Or GrpArea = True Then Return ""
        Dim topASC As Integer = Asc(Mid(Answer, Answer.Length, 1))

        '//////////////////////////////////////////////////////////////////////
        If topChr = "(" Or topChr = "＝" Then
            If Answer.Length > 1 AndAlso Mid(Answer, Answer.Length - 1, 2) = vbCrLf Then Return ""
            Return vbCrLf
        End If

        ' A set that follows a single written character breaks. A longer Answer breaks only when
        ' it does not already end in CrLf.
        If Answer.Length = 1 AndAlso topChr = "[" Then Return vbCrLf
        If Answer.Length > 1 AndAlso topChr = "[" AndAlso Mid(Answer, Answer.Length - 1, 2) <> vbCrLf Then Return vbCrLf
        If topChr = "□" OrElse topChr = "▲" OrElse topChr = "◇" OrElse topChr = "⊥" OrElse topChr = "△" Then
            If Answer.Length > 1 AndAlso Mid(Answer, Answer.Length - 1, 2) = vbCrLf Then Return ""
            Return vbCrLf
        End If
        '//////////////////////////////////////////////////////////////////////

        '半角記号
        If topASC = Asc(".") OrElse topASC = Asc(">") OrElse
          topASC = Asc("?") OrElse topASC = Asc("\") OrElse
          topASC = Asc("]") OrElse topASC = Asc("^") OrElse
          topASC = Asc("|") OrElse topASC = Asc("}") OrElse
          topASC = Asc("~") Then Return ""

        ' After a closing ")" the next item joins the same line while inside a set or group body,
        ' and starts a new line otherwise.
        If topASC = Asc(")") Then
            If State1 = True Or State2 = True Then  '【】or　中の片方側にいる
                Return ""
            Else
                Return vbCrLf
            End If
        End If

        ' Any other printable ASCII last character keeps the next item on the same line; ")" has
        ' already been handled above.
        If Asc(" ") <= topASC AndAlso topASC < Asc("~") Then Return ""

        ' When the last character's Asc value is negative, the character itself decides. One of
        ' the listed markers gets a break, and anything else does not.
        If topASC < 0 Then
            Select Case Mid(Answer, Answer.Length, 1)
                Case "▲", "△", "⊥", "∈", "○", "◇"
                    Return vbCrLf
                Case Else
                    Return ""
            End Select
        End If
        ' In the remaining cases a break is added unless the text is already at the start of a
        ' line.
        If Answer.Length >= 2 AndAlso Mid(Answer, Answer.Length - 1, 2) = vbCrLf Then
            Return ""
        End If
        Return vbCrLf

    End Function
    '************************************************************************
    Private Function DelCrLf(ByVal Answer As String) As String
        ' Lets a following quantifier attach to the item just written. A trailing CrLf is removed,
        ' so "a" & CrLf becomes "a". Text shorter than three characters is returned unchanged.
        If Answer.Length < 3 Then Return Answer
        Dim TailASC As Integer = Asc(Mid(Answer, Answer.Length - 1, 1))
        Dim TopChr As String = Mid(Answer, Answer.Length, 1)

        '-▲△- ＊Groupeの開始語はその文字のオプション標識なので 改行削除しない-↓
        If TopChr = "▲" Or TopChr = "△" Or TopChr = "⊥" Or TopChr = "○" Or TopChr = "◇" Then
            Return Answer
        End If

        ' After a "＝又は＝∈" separator a break is added rather than removed, so the quantifier starts
        ' its own line.
        If TopChr = "＝" Then
            Return Answer & vbCrLf
        End If

        ' Removes exactly one trailing CrLf. Any earlier breaks are left in place.
        If Mid(Answer, Answer.Length - 1, 2) = vbCrLf Then
            Answer = Answer.Substring(0, Answer.Length - 2)
            Return Answer
        End If

        Return Answer
    End Function
    '************************************************************************
    Private Function AlignToLeft(ByVal Answer As String) As String
        ' Group headers always start at column one. The break is skipped only when Answer already
        ' ends in CrLf, and an empty or one-character Answer always gets one.
        If Answer.Length < 2 Then Return vbCrLf
        If vbCrLf = Mid(Answer, Answer.Length - 1, 2) Then Return ""
        Return vbCrLf
    End Function
    '************************************************************************
    Public Function Analys(Answer As String, ByVal Terminate As Integer, ByVal ORword As String) As String
        ' A Terminate of 0 means analyse to the end of the pattern. Group bodies pass the position
        ' of their closing ")" instead.
        If Terminate = 0 Then Terminate = Patterns.Length()
        Try
            Do
                ' Mid returns "" past the end of the pattern; Case "" below absorbs that without
                ' writing anything. Each pass reads one character and advances PtNum before
                ' dispatching, so handlers see PtNum already pointing at the next character.
                Dim Letter As String = Mid(Patterns, PtNum, 1)
                PtNum += 1
                Select Case Letter
                    Case "\"   '★頭文字が「\」  エスケープ文字の処理----------------------------------------------
                        Answer = Escape(Answer, Terminate)

                    Case "["   '★頭文字が「[」 文字セットの処理------------------------------------------------------
                        ' The flag is cleared as soon as Groupe returns, so it holds only while
                        ' that set is being written.
                        State1 = True
                        Answer = Groupe(Answer, Terminate)
                        State1 = False

                    Case "("   '★頭文字が「(」 ------------------------------------------------------
                        ' BodyGroupe is entered with PtNum just after "(" and returns with PtNum
                        ' past the matching ")".
                        State2 = True
                        Answer = BodyGroupe(Answer, Terminate)
                        State2 = False

                    Case "^"   '★頭文字が「 ^ 」 行頭指定----------------------------------------------------
                        Answer = Answer & NotInsertCrLf(Answer, "□") & "□文字列/行の先頭で一致∈"
                        Result += "{文字列/行の先頭}"

                    Case "."   '★頭文字が「 . 」 任意Niko----------------------------------------------------
                        ' The "(" argument forces this item onto its own line unless Answer
                        ' already ends in CrLf.
                        Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & Letter & " " & "任意1文字)"
                        AddResult("[任意]")

                    Case "*"   '★頭文字が「 * 」 ０個以上-----------------------------------------------------
                        ' Quantifiers describe whatever was written last. For "a." the text ends
                        ' in ")", so Element yields "要素" and the note reads "←この要素 0 個以上∈". For
                        ' "a*" it reads "←この1文字 0 個以上∈".
                        Answer = DelCrLf(Answer)
                        ' A "?" directly after the quantifier makes it lazy; it is consumed here
                        ' so it is not read as a separate quantifier.
                        If Mid(Patterns, PtNum, 1) = "?" Then
                            Answer = Answer & "←この" & Element(Answer) & " " & "0 個以上、最少マッチ∈"
                            PtNum += 1
                            AddResult("{0～少}")
                        Else
                            Answer = Answer & "←この" & Element(Answer) & " " & "0 個以上∈"
                            AddResult("{0～}")
                        End If

                    Case "+"   '★頭文字が 「 + 」 １個以上か---------------------------------------------------
                        Answer = DelCrLf(Answer)
                        If Mid(Patterns, PtNum, 1) = "?" Then
                            Answer = Answer & "←この" & Element(Answer) & " 1 個以上、最少マッチ∈"
                            PtNum += 1
                            AddResult("{1～少}")
                        Else
                            Answer = Answer & "←この" & Element(Answer) & " 1 個以上∈"
                            AddResult("{1～}")
                        End If

                    Case "?"   '★頭文字が「 ? 」 ０個か１個か----------------------------------------------------
                        Answer = DelCrLf(Answer)
                        If Mid(Patterns, PtNum, 1) = "?" Then
                            Answer = Answer & "←この" & Element(Answer) & " 0 ～ 1 個、最少マッチ∈"
                            PtNum += 1
                            AddResult("{0～1少}")
                        Else
                            Answer = Answer & "←この" & Element(Answer) & " 0 ～ 1 個∈"
                            AddResult("{0～1}")
                        End If

                    Case "|"  '★頭文字が 「 | 」 ---------------------------------------------------
                        ' The break before the separator depends on its first character. "＝"
                        ' always starts a new line, while the conditional form's leading carriage
                        ' return falls through to the last-character rules.
                        Answer = Answer & NotInsertCrLf(Answer, Mid(ORword, 1, 1)) & ORword & vbCrLf
                        ' The text ends this way only inside a "(?(" conditional. There the "|"
                        ' separates the matching branch from the non-matching one, so Result gets
                        ' the no-match label instead of "or".
                        If ORword.EndsWith("■一致しない場合■") Then
                            Result += "{不一致で}"
                        Else
                            Result += "or"
                        End If

                    ' Collects the bounds between "{" and "}". For "{2,5}": "2" goes into cc, the
                    ' "," writes "2～" and sets rs to "2～", and "5" then makes rs "2～5". The result
                    ' is "←この…が 2～5 個∈" and "{x2～5}".
                    Case "{"   '★頭文字が「 { 」 ' 繰り返しNiko--------------------------------------------
                        Answer = DelCrLf(Answer)
                        Answer = Answer & "←この" & Element(Answer) & "が "
                        AddResult("{x")
                        Dim cc As String = ""
                        Dim rs As String = ""

                        ' Stops at "}" or at the end of the pattern if no "}" follows.
                        Do Until Mid(Patterns, PtNum, 1) = "}" OrElse PtNum > Patterns.Length()

                            If Mid(Patterns, PtNum, 1) <> "," Then
                                cc = cc & Mid(Patterns, PtNum, 1)
                                rs = rs & Mid(Patterns, PtNum, 1)
                            Else
                                ' A comma directly before "}" means an open upper bound. "{3,}"
                                ' gives "最低 3", and cc is emptied so the number is not repeated
                                ' before " 個∈".
                                If Mid(Patterns, PtNum + 1, 1) = "}" Then
                                    Answer = Answer & "最低 " & cc
                                    rs = "最低" & cc
                                Else
                                    Answer = Answer & cc & "～"
                                    rs = cc & "～"
                                End If
                                cc = ""
                            End If
                            PtNum += 1
                        Loop

                        ' Steps past the "}" so that the lazy check below looks at the character
                        ' after it.
                        PtNum += 1
                        Answer = Answer & cc & " " & "個∈"
                        AddResult(rs)
                        If Mid(Patterns, PtNum, 1) = "?" Then
                            Answer = Answer & "、最少マッチ∈"
                            AddResult("最少")
                            PtNum += 1
                        End If
                        Answer = Answer & vbCrLf
                        AddResult("}")

                    Case "#"   '★頭文字が「 # 」------------------------------------------------------
                        ' Copies everything after "#" to the end of the pattern, ignoring
                        ' Terminate. PtNum then exceeds every Terminate, which ends this loop and
                        ' every enclosing one.
                        Answer = Answer & vbCrLf & "※Comment※"
                        Do
                            Answer = Answer & Mid(Patterns, PtNum, 1)
                            PtNum += 1
                        Loop Until PtNum > Patterns.Length()

                    Case "$"   '★頭文字が「 $ 」' 文字列の末尾にマッチ----------------
                        Answer = Answer & NotInsertCrLf(Answer, "□") & "□文字列/行の末尾で一致∈"
                        Result += "{文字列/行の末尾}"

                    Case ""

                    Case Else
                        ' PtNum has already been advanced, so this tests that the letter's own
                        ' position is within Terminate.
                        If PtNum <= Terminate + 1 Then
                            ' Mid(Patterns, PtNum - 1, 1) is the letter just read, so ")" is never
                            ' echoed. The closing marker for the group comes from BodyGroupe
                            ' instead.
                            If Mid(Patterns, PtNum - 1, 1) <> ")" Then
                                Answer = Answer & NotInsertCrLf(Answer, Letter) & Letter
                                ' For "(?<nm>" the "<" arrives while NameTail is "<>" and gives
                                ' "≪". The ">" arrives while it is ">" and gives "≫". Outside a
                                ' name these characters are copied as written.
                                If Letter = "<" Or Letter = ">" Or Letter = "'" Then
                                    If NameTail = "<>" Or NameTail = "''" Then
                                        Result += "≪"
                                    ElseIf NameTail = ">" Or NameTail = "'" Then
                                        Result += "≫"
                                    Else
                                        Result += Letter
                                    End If
                                Else
                                    Result += Letter
                                End If
                            End If

                            ' The closing name delimiter ends the name line and clears the state.
                            ' This is checked before the rewrite below, so the opening "'" of a
                            ' quoted name, seen while NameTail is still "''", is not taken as the
                            ' closer.
                            If Letter = NameTail Then
                                Answer = Answer & vbCrLf
                                NameTail = ""
                            End If

                            ' After the opening delimiter, NameTail becomes the single closing
                            ' character that the check above waits for.
                            If NameTail = "''" Then
                                NameTail = "'"
                            ElseIf NameTail = "<>" Then
                                NameTail = ">"
                            End If
                        End If
                End Select
            Loop Until PtNum > Terminate

            ' A name that was opened but never closed leaves NameTail set. For "(?<ab)" the body
            ' ends while it is still ">", so this note is appended.
            If NameTail = "" Then
                Analys = Answer
            Else
                NameTail = ""
                Analys = Answer & vbCrLf & "※※※ Group Nme指定は <name> or 'name' が有効です　※※※" & vbCrLf
            End If
        Catch ex As Exception
            ' Each recursive call has its own handler, so an error inside a group returns this
            ' text to BodyGroupe and the enclosing loop carries on from the current PtNum.
            Analys = "＜分析結果＞" & Answer & vbCrLf & "※上記位置まで分析した所でエラーが発生しました※"
            Exit Function
        End Try
    End Function
    '////////////////////////////////////////////////////////////////////////////
    Private Function Element(ByVal Answer As String) As String
        ' Looks only at the last written character. Closing brackets and markers mean a whole
        ' element precedes the quantifier; anything else is treated as a single character.
        Select Case Mid(Answer, Answer.Length, 1)
            Case ")", "}", "]"
                Return "要素"
            Case "▲", "△", "∈", "○", "◇", "□"
                Return "要素"
            Case Else
                Return "1文字"
        End Select
    End Function
    '************************************************************************
    Private Function BodyGroupe(ByVal Answer As String, ByVal Terminate As Integer) As String
        ' Entered with PtNum just after "(". It finds the matching ")", picks the group kind from
        ' the next two characters, and recursively analyses the body with Terminate set to that
        ' ")". It then appends a closing marker to Answer and a closing token to Result. The inner
        ' Analys consumes the ")" itself, so PtNum ends just past it.
        Dim LastEntry As Integer
        '********* 末尾のtokenを検索
        Dim Begin As Integer = 1
        Dim OROnly As Boolean = False
        Dim ETst As String = ""
        Dim Tail As String = ""
        Dim BackSlash As Boolean = False
        Dim FinTag As String
        ' Scans forward counting depth from 1. For "(a(b)c)" entered at position 2, the "(" at 3
        ' raises the depth to 2, the ")" at 5 lowers it to 1 and the ")" at 7 to 0, so LastEntry
        ' is 7.
        LastEntry = PtNum
        Do
            If Mid(Patterns, LastEntry, 1) = ")" Then
                ' A bracket directly after a backslash is literal and does not change the depth.
                If Mid(Patterns, LastEntry - 1, 1) <> "\" Then Begin -= 1
            ElseIf Mid(Patterns, LastEntry, 1) = "(" Then
                If Mid(Patterns, LastEntry - 1, 1) <> "\" Then Begin += 1
            ElseIf Mid(Patterns, LastEntry, 1) = "|" Then
                ' A "|" anywhere before the matching ")", nested groups included, selects the
                ' alternation wording used below.
                OROnly = True
            End If
            If Begin = 0 Then Exit Do
            LastEntry += 1
            If LastEntry > Patterns.Length() Then Exit Do
        Loop

        ' With no matching ")" only an error note is written; PtNum stays after "(", so the caller
        ' goes on reading the body as ordinary pattern text.
        If Begin <> 0 Then
            Return Answer & vbCrLf & "( 閉じる"")""がない" & vbCrLf
        End If

        '****************************************************
        Select Case Mid(Patterns, PtNum, 2)
            Case "?:"   '無名Group
                PtNum += 2
                If OROnly Then
                    Answer = Answer & AlignToLeft(Answer) & "▽非キャプチャ/並列照合条件∈"
                    AddResult("(")
                Else
                    Answer = Answer & AlignToLeft(Answer) & "▽非キャプチャ/照合条件∈"
                    AddResult("(")
                End If
                ' Terminate = LastEntry stops the inner loop right after it reads the group's ")".
                Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                Tail = "△"
                ETst = ")"

            Case "?="   '直前に一致か
                PtNum += 2
                Answer = Answer & AlignToLeft(Answer) & "◇非キャプチャ/直後に以下の文字列がある文字列∈"
                AddResult("({直後に}")
                Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                Tail = "◇"
                ETst = ")"

            Case "?!"   '直前に不一致か
                PtNum += 2
                Answer = Answer & AlignToLeft(Answer) & "◇非キャプチャ/直後に以下の文字列がない文字列∈"
                AddResult("({直後に無い}")
                Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                Tail = "◇"
                ETst = ")"

            Case "?>"   '最長一致サブ表現
                PtNum += 2
                Answer = Answer & AlignToLeft(Answer) & "◇非キャプチャ/以下の条件を満たす最長マッチ∈"
                AddResult("({条件,最長}")
                Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                Tail = "◇"
                ETst = ")"

            Case "?<"   'Group名
                ' "(?<" followed by "=" or "!" is a look-behind. Any other character starts a
                ' group name.
                Select Case Mid(Patterns, PtNum + 2, 1)
                    Case "="
                        PtNum += 3
                        Answer = Answer & AlignToLeft(Answer) & "◇非キャプチャ/直前に以下の文字列がある文字列∈"
                        AddResult("({直前に}")
                        Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                        Tail = "◇"
                        ETst = ")"
                    Case "!"
                        PtNum += 3
                        Answer = Answer & AlignToLeft(Answer) & "◇非キャプチャ/直前に以下の文字列がない文字列∈"
                        AddResult("({直前に無い}")
                        Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                        Tail = "◇"
                        ETst = ")"
                    Case Else
                        NameTail = "<>"
                        Reference += 1
                        ' Advances only past "?" so that the "<" is still the next character,
                        ' where Analys turns it into "≪" through NameTail.
                        PtNum += 1
                        Answer = Answer & AlignToLeft(Answer) & "▼< > 内の名前でキャプチャする∈"
                        Result += "【"
                        Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                        Tail = "▲"
                        ETst = "】"
                        ' Cleared after the body so that a later ">" or "'" outside the group is
                        ' not taken as a name end.
                        NameTail = ""
                End Select

            Case "?'"  'Group名
                NameTail = "''"
                Reference += 1
                PtNum += 1
                Answer = Answer & AlignToLeft(Answer) & "▼' ' 内の名前でキャプチャする∈"
                Result += "【"
                Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                Tail = "▲"
                ETst = "】"
                NameTail = ""

            Case "?("
                PtNum += 2
                ' The "<" written here opens the condition text that the loop below copies; the
                ' ">" is added after it.
                Answer = Answer & AlignToLeft(Answer) & "▽<(名前/番号)のキャプチャor表現式>に一致/不一致で照合パターンを選択∈" & vbCrLf & "<"
                AddResult("({≪")
                ' Copies the condition up to the first ")". A single backslash is dropped and "\\"
                ' writes one backslash. The parentheses were counted in the depth scan, so
                ' LastEntry is still the conditional's own ")".
                FinTag = Mid(Patterns, PtNum, 1)
                Do While FinTag <> ")"
                    If FinTag = "\" Then
                        If BackSlash = False Then
                            BackSlash = True
                        Else
                            Answer = Answer & FinTag
                            AddResult(FinTag)
                            BackSlash = False
                        End If
                    Else
                        Answer = Answer & FinTag
                        AddResult(FinTag)
                        BackSlash = False
                    End If
                    PtNum += 1
                    FinTag = Mid(Patterns, PtNum, 1)
                Loop
                Answer = Answer & ">" & vbCrLf
                Answer = Answer & "■一致する場合■" & vbCrLf
                AddResult("≫に一致で}")
                ' Skips the condition's ")" so the body starts at the first branch.
                PtNum += 1
                ' This ORword makes a "|" in the body label the non-matching branch.
                Answer = Analys(Answer, LastEntry, vbCrLf & "■一致しない場合■")
                Tail = "△"
                ETst = ")"

            Case "?#"  'Comment
                ' Leaves PtNum on "#"; the loop pre-increments, so copying starts with the first
                ' comment character. It stops with PtNum on ")", which Analys then reads and does
                ' not echo.
                PtNum += 1
                Answer = Answer & vbCrLf & "※Comment※"
                Do
                    PtNum += 1
                    FinTag = Mid(Patterns, PtNum, 1)
                    If FinTag = ")" Then
                        Answer = Answer & "※Comment※"
                        Exit Do
                    End If
                    Answer = Answer & FinTag
                Loop Until PtNum > Patterns.Length()
            Case Else
                Select Case Mid(Patterns, PtNum, 1)
                    Case "?"   'Option
                        ' Any "(?" not matched above is read as a list of inline option letters.
                        Answer = Answer & AlignToLeft(Answer) & "◎Optionここから∈"
                        AddResult("{Option")
                        Dim OptEnd As Boolean = False
                        ' " On " and " Off" are both four characters, so the option lines stay
                        ' aligned.
                        Dim Switchs As String = " On "
                        Dim OptChr As String
                        Do
                            PtNum += 1
                            OptChr = Mid(Patterns, PtNum, 1)
                            Select Case OptChr
                                Case "i"   '大小文字同一視
                                    Answer = Answer & vbCrLf & "  " & Switchs & "<大文字と小文字を区別しない>"
                                    AddResult("<" & Switchs & ":大/小文字区別しない" & ">")

                                Case "m"   '改行に対する影響を変更
                                    Answer = Answer & vbCrLf & "  " & Switchs & "<複数行モードを使用する>"
                                    AddResult("<" & Switchs & ":複数行モード" & ">")

                                Case "n"   'キャプチャ拒否
                                    Answer = Answer & vbCrLf & "  " & Switchs & "<名前のないグループをキャプチャしない>"
                                    AddResult("<" & Switchs & ":名無グループはキャプチャしない" & ">")

                                Case "s"   '改行を含む変更
                                    Answer = Answer & vbCrLf & "  " & Switchs & "<単一行モードを使用する>"
                                    AddResult("<" & Switchs & ":単一行モード" & ">")

                                Case "x"   '空白の処理を変更
                                    Answer = Answer & vbCrLf & "  " & Switchs & "<￥sで表記されていない空白を無視>"
                                    AddResult("<" & Switchs & ":￥s以外の空白無視" & ">")

                                Case "-"
                                    ' Every flag letter after "-" in the same group is reported
                                    ' Off. "(?i-ms:" gives i On, m Off and s Off.
                                    Switchs = " Off"

                                ' A ":" means the options apply only to this group's body, which
                                ' is analysed below up to LastEntry.
                                Case ":"
                                    Answer = Answer & vbCrLf & "－◎Option設定末尾" & vbCrLf
                                    AddResult("}")
                                    OptEnd = True
                                    Exit Do

                                ' A ")" means the options apply to the rest of the enclosing
                                ' pattern. There is no body to analyse, so Tail and ETst stay
                                ' empty.
                                Case ")"
                                    If OptEnd = False Then
                                        Answer = Answer & vbCrLf & "↓Option設定＆以降適用∈"
                                        AddResult("/以降に適用}")
                                    End If
                                    Exit Do
                                ' Any other character writes an error line and stops the option
                                ' scan with no body analysis.
                                Case Else
                                    Answer = Answer & vbCrLf & "！！ Error ！！" & vbCrLf
                                    Exit Do
                            End Select
                        Loop
                        ' Steps past the ":" or ")" that ended the scan, or past the unrecognised
                        ' character.
                        PtNum += 1
                        If OptEnd = True Then
                            Tail = "⊥◎Optionここまで∈"
                            ETst = "/Option}"
                            Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                        Else
                            Tail = ""
                            ETst = ""
                        End If

                    Case Else
                        ' Plain capturing groups count toward Reference just as named ones do.
                        ' OROnly only changes the header text.
                        If OROnly Then
                            Reference += 1
                            Answer = Answer & AlignToLeft(Answer) & "▼キャプチャ/いづれかの条件でキャプチャ∈"
                            Result += "【"
                            Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                            Tail = "▲"
                            ETst = "】"
                        Else
                            Reference += 1
                            Answer = Answer & AlignToLeft(Answer) & "▼次の条件でキャプチャ∈"
                            Result += "【"
                            Answer = Analys(Answer, LastEntry, "＝又は＝∈")
                            Tail = "▲"
                            ETst = "】"
                        End If
                End Select
        End Select

        ' ETst closes whatever bracket the group's opening put into Result, such as "【" with "】".
        If ETst <> "" Then Result += ETst
        ' The break before the closing marker is decided on Answer as it stands, before the next
        ' line trims it. A body ending "∈" & CrLf therefore gets no extra break.
        If Tail <> "" Then Tail = NotInsertCrLf(Answer, Mid(Tail, 1, 1)) & Tail
        ' When the third character from the end is "∈", the last two characters (a CrLf after that
        ' "∈") are cut, so the closing marker follows the "∈" directly.
        If Mid(Answer, Answer.Length() - 2, 1) = "∈" Then Answer = Mid(Answer, 1, Answer.Length() - 2)
        Return Answer & Tail
    End Function
    '************************************************************************
    Private Function Groupe(ByVal Answer As String, ByVal Terminate As Integer) As String
        ' Entered with PtNum just after "[". It first checks that a closing "]" exists, then
        ' writes the set members on one line and ends with a note saying whether the match is
        ' inside or outside the set.
        Dim Top As Integer
        Dim Fin As String
        Dim Negated As Boolean
        Top = PtNum
        Do
            ' The character after a backslash is skipped, so "\]" does not end the set early.
            If Mid(Patterns, Top, 1) = "\" Then
                Top += 1
            ElseIf Mid(Patterns, Top, 1) = "]" Then
                Exit Do
            End If
            Top += 1
            If Top > Patterns.Length() Then Exit Do
        Loop
        ' If the scan ran off the end no "]" was found. Only an error is written and PtNum is left
        ' after "[", so the caller reads the members as ordinary characters.
        If Top > Patterns.Length() Then
            Answer = Answer & NotInsertCrLf(Answer, "[") & "[ ！！ Error ！！閉じる""]""がない∈" & vbCrLf
            Return Answer
        End If
        '****************************************************
        Fin = Mid(Patterns, PtNum, 1)
        ' A leading "^" negates the set and is consumed here, so it is not listed as a member.
        If Fin = "^" Then
            Negated = True
            PtNum += 1
            Fin = Mid(Patterns, PtNum, 1)
        Else
            Negated = False
        End If
        Answer = Answer & NotInsertCrLf(Answer, "[") & "[ "
        Result += "["
        ' Stays on until the closing "]" is written, which keeps every member on the same line.
        GrpArea = True
        Dim WC As String = ""
        Do
            ' Normally the loop ends at "]"; the Until test only bounds it at one position past
            ' the "]" that the scan found.
            Fin = Mid(Patterns, PtNum, 1)
            PtNum += 1
            Select Case Fin
                Case "]"
                    If Negated = False Then
                        Answer = Answer & " ]内の1文字" & vbCrLf
                        AddResult("]{内1文字}")
                    Else
                        Answer = Answer & " ]以外の1文字" & vbCrLf
                        AddResult("]{以外の1文字}")
                    End If
                    Exit Do
                Case "\"
                    ' Passing the current PtNum as Terminate lets Escape's default case always
                    ' write an escaped member, since that check compares the escaped character's
                    ' position with this value.
                    Answer = Escape(Answer, PtNum)
                Case Else
                    ' A range needs a start that is an ASCII letter or digit and an end other
                    ' than the closing "]". "a-f" becomes "(a～f)" and PtNum skips past the "-"
                    ' and the "f"; otherwise the "-" is listed as an ordinary member on the next
                    ' pass.
                    If Mid(Patterns, PtNum, 1) = "-" AndAlso Mid(Patterns, PtNum + 1, 1) <> "]" Then
                        Dim Before As Integer = Asc(Fin)
                        If (Before >= Asc("0") And Before <= Asc("9")) Or (Before >= Asc("A") And Before <= Asc("Z")) Or (Before >= Asc("a") And Before <= Asc("z")) Then
                            Answer = Answer & "(" & Fin & "～" & Mid(Patterns, PtNum + 1, 1) & ")"
                            WC = "(" & Fin & "～" & Mid(Patterns, PtNum + 1, 1) & ")"
                            AddResult(WC)
                            PtNum = PtNum + 2
                        Else
                            Answer = Answer & Fin
                            AddResult(Fin)
                        End If
                    Else
                        Answer = Answer & Fin
                        AddResult(Fin)
                    End If
            End Select
        Loop Until PtNum > Top + 1
        ' Cleared on the way out so that line breaks resume after the set.
        GrpArea = False
        Return Answer
    End Function

    '////////////////////////////////////////////////////////////////////////////
    Private Function CheckAlpha(ByVal temp As String) As String
        ' Names a range list by which of "a～z", "A～Z" and "0～9" it contains. The length thresholds
        ' 5, 10 and 15 match one, two or three ranges in the five-character "(a～z)" form that
        ' Groupe writes, so any extra character appends "記号". "(a～z)(0～9)_" has length 11, which
        ' exceeds 10, and gives "英数字記号".
        Dim txt As String = ""
        If temp.Contains("a～z") And temp.Contains("A～Z") Then
            If temp.Contains("0～9") Then
                txt = "英数字"
                If temp.Length > 15 Then txt &= "記号"
            Else
                txt = "英字"
                If temp.Length > 10 Then txt &= "記号"
            End If
        ElseIf temp.Contains("a～z") Or temp.Contains("A～Z") Then
            If temp.Contains("0～9") Then
                txt = "英数字"
                If temp.Length > 10 Then txt &= "記号"
            Else
                txt = "英字"
                If temp.Length > 5 Then txt &= "記号"
            End If
        ElseIf temp.Contains("0～9") Then
            txt = "数字"
            If temp.Length > 5 Then txt &= "記号"
        Else
            ' Text with none of the three ranges is returned unchanged.
            txt = temp
        End If
        Return txt
    End Function

    '////////////////////////////////////////////////////////////////////////////
    Private Function Escape(ByVal Answer As String, ByVal Terminate As Integer) As String
        ' Entered with PtNum on the character after the backslash. That character is consumed at
        ' once, and any arguments it takes are consumed by its own case.
        Dim [char] As String = Mid(Patterns, PtNum, 1)
        Dim PtnNum As String
        Dim StName As String
        Dim Numeric As Integer
        Dim stNum As String
        Dim HasSecondDigit As Boolean, HasThirdDigit As Boolean
        PtNum += 1
        Select Case [char]
            Case "a"   ' \a ビープ音
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_Beep" & ")"
                AddResult("{ビープ音}")

            Case "t"   ' \t Tab の処理--------------------------------------------------------------
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & " " & [char] & "_TAB" & ")"
                AddResult("{TAB}")

            Case "r"   ' \r キャリッジリターン の処理--------------------------------------------
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_CR" & ")"
                AddResult("{CR}")

            Case "v"   ' \v 垂直 Tab の処理--------------------------------------------------------
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_VTab" & ")"
                AddResult("{VTAB}")

            Case "f"   ' \f 改ページ の処理--------------------------------------------------------
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_FF" & ")"
                AddResult("{FF}")

            Case "n"   ' \n 改行 の処理--------------------------------------------------------
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_LF" & ")"
                AddResult("{LF}")

            Case "e"   ' \e エスケープ の処理--------------------------------------------------------
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_ESC" & ")"
                AddResult("{ESC}")

            Case "x"   ' \x16進数指定 の処理-----------------------------------------------
                ' Takes exactly the next two characters as the hex code without checking them.
                ' "\x41" gives "(x_HEX 41)" and "{Hex:41}".
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_HEX " & Mid(Patterns, PtNum, 2) & ")"
                AddResult("{Hex:" & Mid(Patterns, PtNum, 2) & "}")
                PtNum += 2

            Case "c"   ' \c コントロール の処理--------------------------------------------
                ' Takes exactly one following character as the control letter.
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_CTRL+" & Mid(Patterns, PtNum, 1) & ")"
                AddResult("{CTRL-" & Mid(Patterns, PtNum, 1) & "}")
                PtNum += 1

            Case "u"  ' \u Unicode を指定
                ' Takes exactly the next four characters as the code point.
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_UniCode " & Mid(Patterns, PtNum, 4) & ")"
                AddResult("{Unicode:" & Mid(Patterns, PtNum, 4) & "}")
                PtNum += 4

            Case "w"   ' * \w 英数字のみにマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_英数字" & ")"
                AddResult("[英数字]")

            Case "W"   ' \W 英数字以外のみにマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_英数字以外" & ")"
                AddResult("[英数字外]")

            Case "s"   ' \s 空白のみにマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_空白" & ")"
                AddResult("[空白]")

            Case "S"   ' \S 空白以外のみにマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_空白以外" & ")"
                AddResult("[空白外]")

            Case "d"   ' \d 10進数のみにマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_10進数字" & ")"
                AddResult("[10進数]")

            Case "D"   ' \D 10進数以外のみにマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_10進数以外" & ")"
                AddResult("[10進数外]")

            Case "A"   ' \A 文字列先頭にマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_文字列の先頭で一致" & ")"
                AddResult("{文字列の先頭}")

            Case "Z"   ' \Z 文字列末尾の改行にマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_文字列の末尾で一致" & ")"
                AddResult("{文字列の末尾}")

            Case "z"   ' \z 文字列末尾にマッチ
                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & "_文字列の末尾で一致" & ")"
                AddResult("{文字列の末尾}")

            Case "G"   ' \G 前回一致終了位置にマッチ
                Answer = Answer & NotInsertCrLf(Answer, "□") & "□前回一致終了位置で一致∈"
                AddResult("{前回一致終了位置}")

            Case "b"   ' \b 単語境界にマッチ例）l\bover\bl
                ' Inside a character set \b means backspace; elsewhere it is the word-boundary
                ' assertion.
                If State1 Then
                    Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & " " & [char] & "_BSP" & ")"
                    AddResult("{BSP}")
                Else
                    Answer = Answer & NotInsertCrLf(Answer, "□") & "□英数字と英数字以外との境界で一致∈"
                    AddResult("{英数字境界}")
                End If


            Case "B"
                Answer = Answer & NotInsertCrLf(Answer, "□") & "□英数字と英数字以外との境界以外で一致∈"
                AddResult("{英数字境界外}")

            Case "p"   ' \p{name}-----------------------------------------------------------------------
                ' Without "{" only an error line is written. PtNum is already past "p", so the
                ' next character is analysed normally.
                If Mid(Patterns, PtNum, 1) <> "{" Then
                    Answer = Answer & vbCrLf & "Error:名前付きブロックの{がない \P{ name }" & vbCrLf
                Else
                    Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & " {" & " " & "Unicode/Block: "
                    AddResult("[ Unicode/Block<")
                    PtNum += 1
                    StName = ""
                    [char] = Mid(Patterns, PtNum, 1)
                    ' Collects the name up to "}" or the end of the pattern, where Mid returns "".
                    ' The PtNum step after the loop then skips the "}".
                    Do While [char] <> "}" AndAlso [char] <> ""
                        StName = StName & [char]
                        PtNum += 1
                        [char] = Mid(Patterns, PtNum, 1)
                    Loop
                    PtNum += 1
                    Answer = Answer & UniCodeProperty(StName) & " }内1文字)"
                    AddResult(UniCodeProperty(StName) & ">内1文字]")
                End If

            Case "P"   ' \P{name}-----------------------------------------------------------------------
                If Mid(Patterns, PtNum, 1) <> "{" Then
                    Answer = Answer & vbCrLf & "Error:名前付きブロックの{がない \P{ name }" & vbCrLf
                Else
                    Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & [char] & " {" & " " & "Unicode/Block: "
                    AddResult("[ Unicode/Block<")
                    PtNum += 1
                    StName = ""
                    [char] = Mid(Patterns, PtNum, 1)
                    Do While [char] <> "}" AndAlso [char] <> ""
                        StName = StName & [char]
                        PtNum += 1
                        [char] = Mid(Patterns, PtNum, 1)
                    Loop
                    PtNum += 1
                    Answer = Answer & UniCodeProperty(StName) & " }外1文字)"
                    AddResult(UniCodeProperty(StName) & ">外1文字]")
                End If

            Case "k"  ' \k<name>  に一致
                If Mid(Patterns, PtNum, 1) <> "<" Then
                    Answer = Answer & vbCrLf & "Error:名前付き前方参照の<がない \k< name >" & vbCrLf
                Else
                    Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & "<"
                    AddResult("{≪")
                    PtNum += 1
                    ' Copies the name character by character until ">" or the end. The step after
                    ' the loop skips the ">".
                    PtnNum = Mid(Patterns, PtNum, 1)
                    Do While PtnNum <> ">" AndAlso PtnNum <> ""
                        Answer = Answer & PtnNum
                        AddResult(PtnNum)
                        PtNum += 1
                        PtnNum = Mid(Patterns, PtNum, 1)
                    Loop
                    PtNum += 1
                    Answer = Answer & "> のキャプチャ値と一致する文字(列))"
                    AddResult("≫と一致文字(列)}")
                End If

            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"   '[0-9] '後方参照の処理 \0～\9
                ' Looks at up to two digits after the first. Mid returns "" past the end, which
                ' counts as no digit.
                PtnNum = Mid(Patterns, PtNum, 1)
                StName = Mid(Patterns, PtNum + 1, 1)

                If PtnNum = "" Then
                    HasSecondDigit = False
                ElseIf Asc(PtnNum) >= Asc("0") And Asc(PtnNum) <= Asc("9") Then
                    HasSecondDigit = True
                Else
                    HasSecondDigit = False
                End If

                If StName = "" Then
                    HasThirdDigit = False
                ElseIf Asc(StName) >= Asc("0") And Asc(StName) <= Asc("9") Then
                    HasThirdDigit = True
                Else
                    HasThirdDigit = False
                End If

                If HasSecondDigit = True Then
                    ' A number starting with 8 or 9 is written as plain digits, with no line-break
                    ' decision, and neither a back-reference nor an octal code is considered.
                    If [char] = "8" Or [char] = "9" Then
                        Answer = Answer & [char] & PtnNum
                        AddResult([char] & PtnNum)
                        PtNum += 1
                    Else
                        ' A leading 0 is always octal. "\012" gives "8進数:012" and consumes both
                        ' extra digits.
                        If [char] = "0" Then
                            If HasThirdDigit = True Then
                                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & "8進数:" & [char] & PtnNum & StName & ")"
                                AddResult("[Oct:" & [char] & PtnNum & StName & "]")
                                PtNum += 2
                            Else
                                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & "8進数:" & [char] & PtnNum & ")"
                                AddResult("[Oct:" & [char] & PtnNum & "]")
                                PtNum += 1
                            End If
                        Else
                            If HasThirdDigit = True Then
                                stNum = [char] & PtnNum & StName
                                PtNum += 2
                            Else
                                stNum = [char] & PtnNum
                                PtNum += 1
                            End If
                            ' Two or three digits form one number that is compared with the groups
                            ' opened so far. After one group, "\15" gives 15, which is above 1, so
                            ' it is shown as octal 15.
                            Numeric = Integer.Parse(stNum)
                            If Numeric <= Reference Then
                                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & "<" & Numeric & "> 番目のキャプチャ値と一致する文字(列)" & ")"
                                AddResult("[第" & Numeric & "キャプチャと一致文字(列)]")
                            Else
                                Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & "8進数:" & stNum & ")"
                                AddResult("[Oct:" & stNum & "]")
                            End If
                        End If
                    End If
                ElseIf Asc([char]) >= Asc("1") And Asc([char]) <= Asc("9") Then
                    ' A single digit from 1 to 9 is a back-reference when that many groups have
                    ' been opened. Otherwise it is written as the bare digit.
                    Numeric = Integer.Parse([char])
                    If Numeric <= Reference Then
                        Answer = Answer & NotInsertCrLf(Answer, "(") & "(" & "<" & Numeric & "> 番目のキャプチャ値と一致する文字(列)" & ")"
                        AddResult("[第" & Numeric & "キャプチャと一致文字(列)]")
                    Else
                        Answer = Answer & NotInsertCrLf(Answer, [char]) & [char]
                        AddResult([char])
                    End If
                Else
                    ' A lone "\0" is written as the digit 0.
                    Answer = Answer & NotInsertCrLf(Answer, [char]) & [char]
                    AddResult([char])
                End If

            Case Else
                ' Any other escaped character is written literally, for example "\." as ".", but
                ' only when its position is within Terminate.
                If PtNum - 1 <= Terminate Then
                    Answer = Answer & NotInsertCrLf(Answer, [char]) & [char]
                    Result += [char]
                End If
        End Select
        Return Answer
    End Function
    '////////////////////////////////////////////////////////////////////////////
    Private Function UniCodeProperty(ByVal UniCode As String) As String
        ' Maps a Unicode general-category code, one or two letters, to its Japanese label.
        Select Case UniCode
            Case "C"       '[Cc\p{Cf}\p{Cn}\p{Co}\p{Cs}]｜その他
                Return "その他"
            Case "Cc"      'コントロール
                Return "コントロール"
            Case "Cf"      '非可視整形用
                Return "非可視整形用"
            Case "Cn"      '未定義コード
                Return "未定義コード"
            Case "Co"      '私的利用領域
                Return "私的利用領域"
            Case "Cs"      'サロゲート
                Return "サロゲート"
            Case "L"       '[Ll\p{Lm}\p{Lo}\p{Lt}\p{Lu}] '文字
                Return "英文字"
            Case "Ll"      '英小文字
                Return "英小文字"
            Case "Lm"      '擬似英文字
                Return "擬似英文字"
            Case "Lo"      '他の英文字
                Return "他の英文字"
            Case "Lt"      '表題英文字
                Return "表題英文字"
            Case "Lu"      '英大文字
                Return "英大文字"
            Case "M"       '[\p{Mc}\p{Me}\p{Mn}] 記号'
                Return "記号"
            Case "Mc"      '修飾文字
                Return "修飾文字"
            Case "Me"      '他文字を囲む文字
                Return "他文字を囲む文字"
            Case "Mn"      '他文字の修飾文字
                Return "他文字の修飾文字"
            Case "N"       '数字'[\p{Nd}\p{Nl}\p{No}]
                Return "数字"
            Case "Nd"      ' 10 進数数字
                Return "10 進数字"
            Case "Nl"      ' 数値を表す文字
                Return "数値を表す文字"
            Case "No"      'その他の数字
                Return "その他の数字"
            Case "P"       '句読記号'[\p{Pc}\p{Pd}\p{Pe}\p{Pf}\p{Pi}\p{Po}\p{Ps}]
                Return "句読記号"
            Case "Pc"      '連結用句読記号
                Return "連結用句読記号"
            Case "Pd"      'ダッシュ
                Return "ダッシュ"
            Case "Pe"      '閉じ句読記号
                Return "閉じ句読記号"
            Case "Pf"      '末尾句読記号
                Return "末尾句読記号"
            Case "Pi"      '先頭句読記号
                Return "先頭句読記号"
            Case "Po"      'の他の句読記号
                Return "の他の句読記号"
            Case "Ps"      '開き句読記号
                Return "開き句読記号"
            Case "S"       '記号  '[\p{Sc}\p{Sk}\p{Sm}\p{So}]
                Return "記号"
            Case "Sc"      '通貨記号
                Return "通貨記号"
            Case "Sk"      '合わせ文字
                Return "合わせ文字"
            Case "Sm"      '数学記号
                Return "数学記号"
            Case "So"      'その他の記号
                Return "その他の記号"
            Case "Z"       '区切り文字 '[\p{Zl}\p{Zp}\p{Zs}]
                Return "区切り文字"
            Case "Zl"      ' 行区切り文字
                Return "行区切り文字"
            Case "Zp"      ' 段落区切り文字
                Return "段落区切り文字"
            Case "Zs"      ' 空白文字
                Return "空白文字"
            Case Else
                ' Unknown names, such as block names, are shown as written.
                Return UniCode
        End Select
    End Function

    '////////////////////////////////////////////////////////////////////////////
    Private Sub AddResult(ByVal Temporary As String)
        ' Every call only appends to Result, so the order of calls fixes the order of the
        ' annotation.
        Result = Result & Temporary
    End Sub
End Class
