<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctCheckedListBox
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkListView = New System.Windows.Forms.ListBox
        Me.chkListEntry = New System.Windows.Forms.ListBox
        Me.cmdCancel = New ZenvaVex.UserControl.cctButton
        Me.SuspendLayout()
        '
        'chkListView
        '
        Me.chkListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkListView.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkListView.FormattingEnabled = True
        Me.chkListView.Location = New System.Drawing.Point(0, 0)
        Me.chkListView.Name = "chkListView"
        Me.chkListView.Size = New System.Drawing.Size(150, 164)
        Me.chkListView.TabIndex = 4
        '
        'chkListEntry
        '
        Me.chkListEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkListEntry.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkListEntry.FormattingEnabled = True
        Me.chkListEntry.ItemHeight = 21
        Me.chkListEntry.Location = New System.Drawing.Point(0, 43)
        Me.chkListEntry.Name = "chkListEntry"
        Me.chkListEntry.Size = New System.Drawing.Size(150, 67)
        Me.chkListEntry.TabIndex = 5
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(0, 81)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(150, 38)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'uctCheckedListBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.chkListEntry)
        Me.Controls.Add(Me.chkListView)
        Me.Name = "uctCheckedListBox"
        Me.Size = New System.Drawing.Size(150, 164)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkListView As System.Windows.Forms.ListBox
    Friend WithEvents chkListEntry As System.Windows.Forms.ListBox
    Friend WithEvents cmdCancel As ZenvaVex.UserControl.cctButton

End Class
