<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctBillion
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.unlNumeric10 = New uctNumericL()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.unlNumeric9 = New uctNumericL()
        Me.unlNumeric8 = New uctNumericL()
        Me.unlNumeric7 = New uctNumericL()
        Me.unlNumeric4 = New uctNumericL()
        Me.unlNumeric5 = New uctNumericL()
        Me.unlNumeric6 = New uctNumericL()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.unlNumeric1 = New uctNumericL()
        Me.unlNumeric2 = New uctNumericL()
        Me.unlNumeric3 = New uctNumericL()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'unlNumeric10
        '
        Me.unlNumeric10.Location = New System.Drawing.Point(0, 0)
        Me.unlNumeric10.Name = "unlNumeric10"
        Me.unlNumeric10.NumericValue = 0
        Me.unlNumeric10.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric10.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 27)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = ","
        '
        'unlNumeric9
        '
        Me.unlNumeric9.Location = New System.Drawing.Point(47, 0)
        Me.unlNumeric9.Name = "unlNumeric9"
        Me.unlNumeric9.NumericValue = 0
        Me.unlNumeric9.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric9.TabIndex = 1
        '
        'unlNumeric8
        '
        Me.unlNumeric8.Location = New System.Drawing.Point(82, 0)
        Me.unlNumeric8.Name = "unlNumeric8"
        Me.unlNumeric8.NumericValue = 0
        Me.unlNumeric8.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric8.TabIndex = 2
        '
        'unlNumeric7
        '
        Me.unlNumeric7.Location = New System.Drawing.Point(117, 0)
        Me.unlNumeric7.Name = "unlNumeric7"
        Me.unlNumeric7.NumericValue = 0
        Me.unlNumeric7.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric7.TabIndex = 3
        '
        'unlNumeric4
        '
        Me.unlNumeric4.Location = New System.Drawing.Point(234, 0)
        Me.unlNumeric4.Name = "unlNumeric4"
        Me.unlNumeric4.NumericValue = 0
        Me.unlNumeric4.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric4.TabIndex = 6
        '
        'unlNumeric5
        '
        Me.unlNumeric5.Location = New System.Drawing.Point(199, 0)
        Me.unlNumeric5.Name = "unlNumeric5"
        Me.unlNumeric5.NumericValue = 0
        Me.unlNumeric5.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric5.TabIndex = 5
        '
        'unlNumeric6
        '
        Me.unlNumeric6.Location = New System.Drawing.Point(164, 0)
        Me.unlNumeric6.Name = "unlNumeric6"
        Me.unlNumeric6.NumericValue = 0
        Me.unlNumeric6.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric6.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(148, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 27)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = ","
        '
        'unlNumeric1
        '
        Me.unlNumeric1.Location = New System.Drawing.Point(351, 0)
        Me.unlNumeric1.Name = "unlNumeric1"
        Me.unlNumeric1.NumericValue = 0
        Me.unlNumeric1.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric1.TabIndex = 9
        '
        'unlNumeric2
        '
        Me.unlNumeric2.Location = New System.Drawing.Point(316, 0)
        Me.unlNumeric2.Name = "unlNumeric2"
        Me.unlNumeric2.NumericValue = 0
        Me.unlNumeric2.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric2.TabIndex = 8
        '
        'unlNumeric3
        '
        Me.unlNumeric3.Location = New System.Drawing.Point(281, 0)
        Me.unlNumeric3.Name = "unlNumeric3"
        Me.unlNumeric3.NumericValue = 0
        Me.unlNumeric3.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric3.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(265, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 27)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = ","
        '
        'uctBillion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.unlNumeric1)
        Me.Controls.Add(Me.unlNumeric2)
        Me.Controls.Add(Me.unlNumeric3)
        Me.Controls.Add(Me.unlNumeric4)
        Me.Controls.Add(Me.unlNumeric5)
        Me.Controls.Add(Me.unlNumeric6)
        Me.Controls.Add(Me.unlNumeric7)
        Me.Controls.Add(Me.unlNumeric8)
        Me.Controls.Add(Me.unlNumeric9)
        Me.Controls.Add(Me.unlNumeric10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Name = "uctBillion"
        Me.Size = New System.Drawing.Size(385, 131)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents unlNumeric10 As uctNumericL
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents unlNumeric9 As uctNumericL
    Friend WithEvents unlNumeric8 As uctNumericL
    Friend WithEvents unlNumeric7 As uctNumericL
    Friend WithEvents unlNumeric4 As uctNumericL
    Friend WithEvents unlNumeric5 As uctNumericL
    Friend WithEvents unlNumeric6 As uctNumericL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents unlNumeric1 As uctNumericL
    Friend WithEvents unlNumeric2 As uctNumericL
    Friend WithEvents unlNumeric3 As uctNumericL
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
