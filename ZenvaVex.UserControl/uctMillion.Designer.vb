<System.Drawing.ToolboxBitmap(GetType(uctMillion), "uctNumeric.bmp")> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctMillion
    Inherits System.Windows.Forms.UserControl

#Region " Windows フォーム デザイナで生成されたコード "

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします.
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

    'Windows フォーム デザイナで必要です.
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です
    'Windows フォーム デザイナを使用して変更できます. 
    'コード エディタを使って変更しないでください.
    Friend WithEvents unlNumeric1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlNumeric2 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlNumeric3 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlNumeric4 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlNumeric5 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlNumeric6 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlNumeric7 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.unlNumeric1 = New ZenvaVex.UserControl.uctNumericL
        Me.unlNumeric2 = New ZenvaVex.UserControl.uctNumericL
        Me.unlNumeric3 = New ZenvaVex.UserControl.uctNumericL
        Me.unlNumeric4 = New ZenvaVex.UserControl.uctNumericL
        Me.unlNumeric5 = New ZenvaVex.UserControl.uctNumericL
        Me.unlNumeric6 = New ZenvaVex.UserControl.uctNumericL
        Me.unlNumeric7 = New ZenvaVex.UserControl.uctNumericL
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'unlNumeric1
        '
        Me.unlNumeric1.Location = New System.Drawing.Point(234, 0)
        Me.unlNumeric1.Name = "unlNumeric1"
        Me.unlNumeric1.NumericValue = 0
        Me.unlNumeric1.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric1.TabIndex = 27
        '
        'unlNumeric2
        '
        Me.unlNumeric2.Location = New System.Drawing.Point(199, 0)
        Me.unlNumeric2.Name = "unlNumeric2"
        Me.unlNumeric2.NumericValue = 0
        Me.unlNumeric2.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric2.TabIndex = 26
        '
        'unlNumeric3
        '
        Me.unlNumeric3.Location = New System.Drawing.Point(164, 0)
        Me.unlNumeric3.Name = "unlNumeric3"
        Me.unlNumeric3.NumericValue = 0
        Me.unlNumeric3.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric3.TabIndex = 25
        '
        'unlNumeric4
        '
        Me.unlNumeric4.Location = New System.Drawing.Point(117, 0)
        Me.unlNumeric4.Name = "unlNumeric4"
        Me.unlNumeric4.NumericValue = 0
        Me.unlNumeric4.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric4.TabIndex = 24
        '
        'unlNumeric5
        '
        Me.unlNumeric5.Location = New System.Drawing.Point(82, 0)
        Me.unlNumeric5.Name = "unlNumeric5"
        Me.unlNumeric5.NumericValue = 0
        Me.unlNumeric5.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric5.TabIndex = 23
        '
        'unlNumeric6
        '
        Me.unlNumeric6.Location = New System.Drawing.Point(47, 0)
        Me.unlNumeric6.Name = "unlNumeric6"
        Me.unlNumeric6.NumericValue = 0
        Me.unlNumeric6.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric6.TabIndex = 22
        '
        'unlNumeric7
        '
        Me.unlNumeric7.Location = New System.Drawing.Point(0, 0)
        Me.unlNumeric7.Name = "unlNumeric7"
        Me.unlNumeric7.NumericValue = 0
        Me.unlNumeric7.Size = New System.Drawing.Size(35, 131)
        Me.unlNumeric7.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 27)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = ","
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(148, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 27)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = ","
        '
        'uctMillion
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
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Name = "uctMillion"
        Me.Size = New System.Drawing.Size(269, 130)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
