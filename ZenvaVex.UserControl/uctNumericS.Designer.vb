<System.Drawing.ToolboxBitmap(GetType(uctNumericS), "uctNumeric.bmp")> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctNumericS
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtNumeric = New ZenvaVex.CustomControl.cctTextBox
        Me.cmdDown = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtNumeric
        '
        Me.txtNumeric.BlackList = ""
        Me.txtNumeric.clrError = System.Drawing.Color.Pink
        Me.txtNumeric.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtNumeric.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNumeric.FormatString = ""
        Me.txtNumeric.Location = New System.Drawing.Point(1, 32)
        Me.txtNumeric.MaxFigure = 1
        Me.txtNumeric.MaxLength = 1
        Me.txtNumeric.Name = "txtNumeric"
        Me.txtNumeric.Size = New System.Drawing.Size(31, 34)
        Me.txtNumeric.StyleMode = ZenvaVex.CustomControl.cctTextBox.genm_StyleMode.Integer_
        Me.txtNumeric.TabIndex = 6
        Me.txtNumeric.Text = "0"
        Me.txtNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNumeric.Value = "0"
        Me.txtNumeric.WhiteList = ""
        '
        'cmdDown
        '
        Me.cmdDown.AutoSize = True
        Me.cmdDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDown.Location = New System.Drawing.Point(0, 72)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(34, 26)
        Me.cmdDown.TabIndex = 5
        Me.cmdDown.Text = "▼"
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.AutoSize = True
        Me.cmdUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUp.Location = New System.Drawing.Point(0, 0)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(34, 26)
        Me.cmdUp.TabIndex = 4
        Me.cmdUp.Text = "▲"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'uctNumericS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtNumeric)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Name = "uctNumericS"
        Me.Size = New System.Drawing.Size(35, 99)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNumeric As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button

End Class
