<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(uctDateS), "uctDate.bmp")> _
Partial Class uctDateS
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
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.unlDay1 = New uctNumericL
        Me.unsDay2 = New uctNumericS
        Me.unlMonth1 = New uctNumericL
        Me.unsMonth2 = New uctNumericS
        Me.unlYear1 = New uctNumericL
        Me.unlYear2 = New uctNumericL
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(70, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 27)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "/"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 27)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "/"
        '
        'unlDay1
        '
        Me.unlDay1.Location = New System.Drawing.Point(230, 0)
        Me.unlDay1.Name = "unlDay1"
        Me.unlDay1.NumericValue = 0
        Me.unlDay1.Size = New System.Drawing.Size(35, 131)
        Me.unlDay1.TabIndex = 12
        '
        'unsDay2
        '
        Me.unsDay2.Location = New System.Drawing.Point(195, 32)
        Me.unsDay2.Name = "unsDay2"
        Me.unsDay2.NumericValue = 0
        Me.unsDay2.Size = New System.Drawing.Size(35, 99)
        Me.unsDay2.TabIndex = 11
        '
        'unlMonth1
        '
        Me.unlMonth1.Location = New System.Drawing.Point(133, 0)
        Me.unlMonth1.Name = "unlMonth1"
        Me.unlMonth1.NumericValue = 0
        Me.unlMonth1.Size = New System.Drawing.Size(35, 131)
        Me.unlMonth1.TabIndex = 10
        '
        'unsMonth2
        '
        Me.unsMonth2.Location = New System.Drawing.Point(98, 32)
        Me.unsMonth2.Name = "unsMonth2"
        Me.unsMonth2.NumericValue = 0
        Me.unsMonth2.Size = New System.Drawing.Size(35, 99)
        Me.unsMonth2.TabIndex = 9
        '
        'unlYear1
        '
        Me.unlYear1.Location = New System.Drawing.Point(35, 0)
        Me.unlYear1.Name = "unlYear1"
        Me.unlYear1.NumericValue = 0
        Me.unlYear1.Size = New System.Drawing.Size(35, 131)
        Me.unlYear1.TabIndex = 6
        '
        'unlYear2
        '
        Me.unlYear2.Location = New System.Drawing.Point(0, 0)
        Me.unlYear2.Name = "unlYear2"
        Me.unlYear2.NumericValue = 0
        Me.unlYear2.Size = New System.Drawing.Size(35, 131)
        Me.unlYear2.TabIndex = 5
        '
        'uctDateS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.unlDay1)
        Me.Controls.Add(Me.unsDay2)
        Me.Controls.Add(Me.unlMonth1)
        Me.Controls.Add(Me.unsMonth2)
        Me.Controls.Add(Me.unlYear1)
        Me.Controls.Add(Me.unlYear2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "uctDateS"
        Me.Size = New System.Drawing.Size(265, 131)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents unlYear2 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlYear1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlDay1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unsDay2 As ZenvaVex.UserControl.uctNumericS
    Friend WithEvents unlMonth1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unsMonth2 As ZenvaVex.UserControl.uctNumericS

End Class
