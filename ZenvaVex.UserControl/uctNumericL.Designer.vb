<System.Drawing.ToolboxBitmap(GetType(uctNumericL), "uctNumeric.bmp")> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctNumericL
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
        Me.cmdLargeUp = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.cmdDown = New System.Windows.Forms.Button
        Me.txtNumeric = New ZenvaVex.CustomControl.cctTextBox
        Me.SuspendLayout()
        '
        'cmdLargeUp
        '
        Me.cmdLargeUp.AutoSize = True
        Me.cmdLargeUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdLargeUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLargeUp.Location = New System.Drawing.Point(0, 0)
        Me.cmdLargeUp.Name = "cmdLargeUp"
        Me.cmdLargeUp.Size = New System.Drawing.Size(34, 26)
        Me.cmdLargeUp.TabIndex = 0
        Me.cmdLargeUp.Text = "+5"
        Me.cmdLargeUp.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.AutoSize = True
        Me.cmdUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUp.Location = New System.Drawing.Point(0, 32)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(34, 26)
        Me.cmdUp.TabIndex = 1
        Me.cmdUp.Text = "▲"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'cmdDown
        '
        Me.cmdDown.AutoSize = True
        Me.cmdDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDown.Location = New System.Drawing.Point(0, 104)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(34, 26)
        Me.cmdDown.TabIndex = 2
        Me.cmdDown.Text = "▼"
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'txtNumeric
        '
        Me.txtNumeric.BlackList = ""
        Me.txtNumeric.clrError = System.Drawing.Color.Pink
        Me.txtNumeric.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtNumeric.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNumeric.FormatString = ""
        Me.txtNumeric.Location = New System.Drawing.Point(1, 64)
        Me.txtNumeric.MaxFigure = 1
        Me.txtNumeric.MaxLength = 1
        Me.txtNumeric.Name = "txtNumeric"
        Me.txtNumeric.Size = New System.Drawing.Size(31, 34)
        Me.txtNumeric.StyleMode = ZenvaVex.CustomControl.cctTextBox.genm_StyleMode.Integer_
        Me.txtNumeric.TabIndex = 3
        Me.txtNumeric.Text = "0"
        Me.txtNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNumeric.Value = "0"
        Me.txtNumeric.WhiteList = ""
        '
        'uctNumericL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtNumeric)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.cmdLargeUp)
        Me.Name = "uctNumericL"
        Me.Size = New System.Drawing.Size(35, 131)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdLargeUp As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents txtNumeric As ZenvaVex.CustomControl.cctTextBox

End Class
