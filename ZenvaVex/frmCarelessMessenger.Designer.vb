<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarelessMessenger
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarelessMessenger))
        Me.UctTimeS1 = New ZenvaVex.UserControl.uctTimeS()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オプションOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プログラムタイトルTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.起動条件WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.指定時刻TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.経過時間PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.通知方法RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メッセージMToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.メールSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.メッセージ表示秒数SToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.送信元メールアドレスSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.送信先メールアドレスRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UctTimeS1
        '
        Me.UctTimeS1.Location = New System.Drawing.Point(10, 34)
        Me.UctTimeS1.Name = "UctTimeS1"
        Me.UctTimeS1.Size = New System.Drawing.Size(167, 130)
        Me.UctTimeS1.TabIndex = 0
        Me.UctTimeS1.Value = New Date(1, 1, 1, 0, 0, 0, 100)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Location = New System.Drawing.Point(10, 170)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(176, 63)
        Me.Panel1.TabIndex = 3
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(0, 31)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(166, 25)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.Text = "指定時間後に"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(143, 25)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "指定時刻に"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioButton4)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Location = New System.Drawing.Point(201, 170)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(271, 64)
        Me.Panel2.TabIndex = 4
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(0, 31)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(212, 25)
        Me.RadioButton4.TabIndex = 5
        Me.RadioButton4.Text = "メールを送信する"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(258, 25)
        Me.RadioButton3.TabIndex = 4
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "メッセージを表示する"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(198, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "メッセージ"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(202, 50)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(270, 114)
        Me.TextBox1.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 239)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "設定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.オプションOToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(484, 26)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了QToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '終了QToolStripMenuItem
        '
        Me.終了QToolStripMenuItem.Name = "終了QToolStripMenuItem"
        Me.終了QToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.終了QToolStripMenuItem.Text = "終了(&Q)"
        '
        'オプションOToolStripMenuItem
        '
        Me.オプションOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.プログラムタイトルTToolStripMenuItem, Me.起動条件WToolStripMenuItem, Me.通知方法RToolStripMenuItem, Me.ToolStripMenuItem1, Me.メッセージ表示秒数SToolStripMenuItem1, Me.ToolStripMenuItem2, Me.送信元メールアドレスSToolStripMenuItem, Me.送信先メールアドレスRToolStripMenuItem})
        Me.オプションOToolStripMenuItem.Name = "オプションOToolStripMenuItem"
        Me.オプションOToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.オプションOToolStripMenuItem.Text = "オプション(&O)"
        '
        'プログラムタイトルTToolStripMenuItem
        '
        Me.プログラムタイトルTToolStripMenuItem.Name = "プログラムタイトルTToolStripMenuItem"
        Me.プログラムタイトルTToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.プログラムタイトルTToolStripMenuItem.Text = "プログラムタイトル(&T)"
        '
        '起動条件WToolStripMenuItem
        '
        Me.起動条件WToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.指定時刻TToolStripMenuItem, Me.経過時間PToolStripMenuItem})
        Me.起動条件WToolStripMenuItem.Name = "起動条件WToolStripMenuItem"
        Me.起動条件WToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.起動条件WToolStripMenuItem.Text = "起動条件(&W)"
        '
        '指定時刻TToolStripMenuItem
        '
        Me.指定時刻TToolStripMenuItem.Name = "指定時刻TToolStripMenuItem"
        Me.指定時刻TToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.指定時刻TToolStripMenuItem.Text = "指定時刻(&T)"
        '
        '経過時間PToolStripMenuItem
        '
        Me.経過時間PToolStripMenuItem.Name = "経過時間PToolStripMenuItem"
        Me.経過時間PToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.経過時間PToolStripMenuItem.Text = "経過時間(&P)"
        '
        '通知方法RToolStripMenuItem
        '
        Me.通知方法RToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.メッセージMToolStripMenuItem1, Me.メールSToolStripMenuItem})
        Me.通知方法RToolStripMenuItem.Name = "通知方法RToolStripMenuItem"
        Me.通知方法RToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.通知方法RToolStripMenuItem.Text = "通知方法(&R)"
        '
        'メッセージMToolStripMenuItem1
        '
        Me.メッセージMToolStripMenuItem1.Name = "メッセージMToolStripMenuItem1"
        Me.メッセージMToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.メッセージMToolStripMenuItem1.Text = "メッセージボックス(&M)"
        '
        'メールSToolStripMenuItem
        '
        Me.メールSToolStripMenuItem.Name = "メールSToolStripMenuItem"
        Me.メールSToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.メールSToolStripMenuItem.Text = "メール送信(&S)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(211, 6)
        '
        'メッセージ表示秒数SToolStripMenuItem1
        '
        Me.メッセージ表示秒数SToolStripMenuItem1.Name = "メッセージ表示秒数SToolStripMenuItem1"
        Me.メッセージ表示秒数SToolStripMenuItem1.Size = New System.Drawing.Size(214, 22)
        Me.メッセージ表示秒数SToolStripMenuItem1.Text = "メッセージ表示秒数(&V)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(211, 6)
        '
        '送信元メールアドレスSToolStripMenuItem
        '
        Me.送信元メールアドレスSToolStripMenuItem.Name = "送信元メールアドレスSToolStripMenuItem"
        Me.送信元メールアドレスSToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.送信元メールアドレスSToolStripMenuItem.Text = "送信元メールアドレス(&S)"
        '
        '送信先メールアドレスRToolStripMenuItem
        '
        Me.送信先メールアドレスRToolStripMenuItem.Name = "送信先メールアドレスRToolStripMenuItem"
        Me.送信先メールアドレスRToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.送信先メールアドレスRToolStripMenuItem.Text = "送信先メールアドレス(&R)"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmCarelessMessenger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 271)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UctTimeS1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCarelessMessenger"
        Me.Text = "うっかり八兵衛"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UctTimeS1 As ZenvaVex.UserControl.uctTimeS
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプションOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 送信元メールアドレスSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 送信先メールアドレスRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents プログラムタイトルTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents メッセージ表示秒数SToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 起動条件WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 指定時刻TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 経過時間PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通知方法RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents メッセージMToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents メールSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
