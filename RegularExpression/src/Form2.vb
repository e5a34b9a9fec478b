Imports System.Text.RegularExpressions

Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Restores the position saved in FormClosing.
        Me.Location = New Point(My.Settings.F2X, My.Settings.F2Y)
    End Sub

    Private Sub Form2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.F2X = Me.Location.X
        My.Settings.F2Y = Me.Location.Y
    End Sub

    ''' <summary>
    ''' Form1 sets Tag to "Tag" before it opens this window with a found word in TextBox5. The same
    ''' instance is shown again and again, so the pattern is made on every opening, not only the
    ''' first.
    ''' </summary>
    Private Sub Form2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And Tag = "Tag" Then
            MakePattern()   '検索した単語からパターンを作成
        End If
    End Sub

    ''' <summary>
    ''' The key is escaped and gets a capture group of up to TextBox6 characters before it and up
    ''' to TextBox7 after it. RadioButton1 takes any character; RadioButton2 stops at an HTML tag.
    ''' Example: key 価格, 5 and 8, RadioButton2 give ([^<>]{0,5})価格([^<>]{0,8}).
    ''' </summary>
    Private Sub MakePattern()
        If TextBox5.Text = "" Then Exit Sub   'キーワードがない時は作成しない
        Dim chars As String = "."             'タグも含める
        If RadioButton2.Checked Then chars = "[^<>]"   'タグを除く
        TextBox1.Text = "(" & chars & "{0," & CInt(Val(TextBox6.Text)) & "})" & Regex.Escape(TextBox5.Text) &
            "(" & chars & "{0," & CInt(Val(TextBox7.Text)) & "})"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '作成ボタン
        MakePattern()
    End Sub

    ''' <summary>
    ''' Tag carries the pattern back to Form1, and the fields are kept for the next opening.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'OKボタン
        Tag = TextBox1.Text
        My.Settings.CapPattern = TextBox1.Text
        My.Settings.CapFront = CInt(Val(TextBox6.Text))
        My.Settings.CapRear = CInt(Val(TextBox7.Text))
        My.Settings.Tag1 = RadioButton1.Checked
        My.Settings.Tag2 = RadioButton2.Checked
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'キャンセルボタン  パターンは返さない
        Tag = ""
        Me.Close()
    End Sub
End Class
