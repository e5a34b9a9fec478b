<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.正規表現言語要素ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.文字のエスケープToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.文字クラスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.正規表現のアンカーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.グループ化構成体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.量指定子ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.前方参照構成体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.代替構成体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.置換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.正規表現のオプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.その他の構成体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.正規表現のオブジェクトモデルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.正規表現の動作の詳細ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 26)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(841, 598)
        Me.WebBrowser1.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(841, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.正規表現言語要素ToolStripMenuItem, Me.文字のエスケープToolStripMenuItem, Me.文字クラスToolStripMenuItem, Me.正規表現のアンカーToolStripMenuItem, Me.グループ化構成体ToolStripMenuItem, Me.量指定子ToolStripMenuItem, Me.前方参照構成体ToolStripMenuItem, Me.代替構成体ToolStripMenuItem, Me.置換ToolStripMenuItem, Me.正規表現のオプションToolStripMenuItem, Me.その他の構成体ToolStripMenuItem, Me.正規表現のオブジェクトモデルToolStripMenuItem, Me.正規表現の動作の詳細ToolStripMenuItem, Me.NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripMenuItem1.Text = "Webを閲覧"
        '
        '正規表現言語要素ToolStripMenuItem
        '
        Me.正規表現言語要素ToolStripMenuItem.Name = "正規表現言語要素ToolStripMenuItem"
        Me.正規表現言語要素ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.正規表現言語要素ToolStripMenuItem.Text = "正規表現言語要素"
        '
        '文字のエスケープToolStripMenuItem
        '
        Me.文字のエスケープToolStripMenuItem.Name = "文字のエスケープToolStripMenuItem"
        Me.文字のエスケープToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.文字のエスケープToolStripMenuItem.Text = "文字のエスケープ"
        '
        '文字クラスToolStripMenuItem
        '
        Me.文字クラスToolStripMenuItem.Name = "文字クラスToolStripMenuItem"
        Me.文字クラスToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.文字クラスToolStripMenuItem.Text = "文字クラス"
        '
        '正規表現のアンカーToolStripMenuItem
        '
        Me.正規表現のアンカーToolStripMenuItem.Name = "正規表現のアンカーToolStripMenuItem"
        Me.正規表現のアンカーToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.正規表現のアンカーToolStripMenuItem.Text = "正規表現のアンカー"
        '
        'グループ化構成体ToolStripMenuItem
        '
        Me.グループ化構成体ToolStripMenuItem.Name = "グループ化構成体ToolStripMenuItem"
        Me.グループ化構成体ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.グループ化構成体ToolStripMenuItem.Text = "グループ化構成体"
        '
        '量指定子ToolStripMenuItem
        '
        Me.量指定子ToolStripMenuItem.Name = "量指定子ToolStripMenuItem"
        Me.量指定子ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.量指定子ToolStripMenuItem.Text = "量指定子"
        '
        '前方参照構成体ToolStripMenuItem
        '
        Me.前方参照構成体ToolStripMenuItem.Name = "前方参照構成体ToolStripMenuItem"
        Me.前方参照構成体ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.前方参照構成体ToolStripMenuItem.Text = "前方参照構成体"
        '
        '代替構成体ToolStripMenuItem
        '
        Me.代替構成体ToolStripMenuItem.Name = "代替構成体ToolStripMenuItem"
        Me.代替構成体ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.代替構成体ToolStripMenuItem.Text = "代替構成体"
        '
        '置換ToolStripMenuItem
        '
        Me.置換ToolStripMenuItem.Name = "置換ToolStripMenuItem"
        Me.置換ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.置換ToolStripMenuItem.Text = "置換"
        '
        '正規表現のオプションToolStripMenuItem
        '
        Me.正規表現のオプションToolStripMenuItem.Name = "正規表現のオプションToolStripMenuItem"
        Me.正規表現のオプションToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.正規表現のオプションToolStripMenuItem.Text = "正規表現のオプション"
        '
        'その他の構成体ToolStripMenuItem
        '
        Me.その他の構成体ToolStripMenuItem.Name = "その他の構成体ToolStripMenuItem"
        Me.その他の構成体ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.その他の構成体ToolStripMenuItem.Text = "その他の構成体"
        '
        '正規表現のオブジェクトモデルToolStripMenuItem
        '
        Me.正規表現のオブジェクトモデルToolStripMenuItem.Name = "正規表現のオブジェクトモデルToolStripMenuItem"
        Me.正規表現のオブジェクトモデルToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.正規表現のオブジェクトモデルToolStripMenuItem.Text = "正規表現のオブジェクト モデル"
        '
        '正規表現の動作の詳細ToolStripMenuItem
        '
        Me.正規表現の動作の詳細ToolStripMenuItem.Name = "正規表現の動作の詳細ToolStripMenuItem"
        Me.正規表現の動作の詳細ToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.正規表現の動作の詳細ToolStripMenuItem.Text = "正規表現の動作の詳細"
        '
        'NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem
        '
        Me.NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem.Name = "NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem"
        Me.NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem.Text = ".NET Framework プラクティス"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(139, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "クイックリファレンス"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(273, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "正規表現構文"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(87, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 24)
        Me.Button3.TabIndex = 4
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(113, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(25, 24)
        Me.Button4.TabIndex = 5
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Button5.Location = New System.Drawing.Point(744, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(48, 24)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "∨"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(542, 1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 22)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Text = "検索キーワードを入力してください"
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Button6.Location = New System.Drawing.Point(793, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(48, 24)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "∧"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(357, 248)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(136, 136)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(407, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(134, 24)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "アプリの使い方"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(143, 5)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 13
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(277, 5)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton2.TabIndex = 14
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(411, 5)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton3.TabIndex = 15
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 624)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form4"
        Me.Text = "Quick Reference"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 正規表現言語要素ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 文字のエスケープToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 文字クラスToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 正規表現のアンカーToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents グループ化構成体ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 量指定子ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 前方参照構成体ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 代替構成体ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 置換ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 正規表現のオプションToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents その他の構成体ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 正規表現のオブジェクトモデルToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 正規表現の動作の詳細ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NETFrameworkでの正規表現に関するベストプラクティスToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button6 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Button7 As Button
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
End Class
