<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctDateL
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
        Me.unlDay1 = New ZenvaVex.UserControl.uctNumericL
        Me.unsDay2 = New ZenvaVex.UserControl.uctNumericS
        Me.unlMonth1 = New ZenvaVex.UserControl.uctNumericL
        Me.unsMonth2 = New ZenvaVex.UserControl.uctNumericS
        Me.unlYear1 = New ZenvaVex.UserControl.uctNumericL
        Me.unlYear2 = New ZenvaVex.UserControl.uctNumericL
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.unlYear4 = New ZenvaVex.UserControl.uctNumericL
        Me.unlYear3 = New ZenvaVex.UserControl.uctNumericL
        Me.SuspendLayout()
        '
        'unlDay1
        '
        Me.unlDay1.Location = New System.Drawing.Point(300, 0)
        Me.unlDay1.Name = "unlDay1"
        Me.unlDay1.NumericValue = 0
        Me.unlDay1.Size = New System.Drawing.Size(35, 131)
        Me.unlDay1.TabIndex = 7
        '
        'unsDay2
        '
        Me.unsDay2.Location = New System.Drawing.Point(265, 32)
        Me.unsDay2.Name = "unsDay2"
        Me.unsDay2.NumericValue = 0
        Me.unsDay2.Size = New System.Drawing.Size(35, 99)
        Me.unsDay2.TabIndex = 6
        '
        'unlMonth1
        '
        Me.unlMonth1.Location = New System.Drawing.Point(203, 0)
        Me.unlMonth1.Name = "unlMonth1"
        Me.unlMonth1.NumericValue = 0
        Me.unlMonth1.Size = New System.Drawing.Size(35, 131)
        Me.unlMonth1.TabIndex = 5
        '
        'unsMonth2
        '
        Me.unsMonth2.Location = New System.Drawing.Point(168, 32)
        Me.unsMonth2.Name = "unsMonth2"
        Me.unsMonth2.NumericValue = 0
        Me.unsMonth2.Size = New System.Drawing.Size(35, 99)
        Me.unsMonth2.TabIndex = 4
        '
        'unlYear1
        '
        Me.unlYear1.Location = New System.Drawing.Point(105, 0)
        Me.unlYear1.Name = "unlYear1"
        Me.unlYear1.NumericValue = 0
        Me.unlYear1.Size = New System.Drawing.Size(35, 131)
        Me.unlYear1.TabIndex = 3
        '
        'unlYear2
        '
        Me.unlYear2.Location = New System.Drawing.Point(70, 0)
        Me.unlYear2.Name = "unlYear2"
        Me.unlYear2.NumericValue = 0
        Me.unlYear2.Size = New System.Drawing.Size(35, 131)
        Me.unlYear2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(237, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 27)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "/"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(140, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 27)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "/"
        '
        'unlYear4
        '
        Me.unlYear4.Location = New System.Drawing.Point(0, 0)
        Me.unlYear4.Name = "unlYear4"
        Me.unlYear4.NumericValue = 0
        Me.unlYear4.Size = New System.Drawing.Size(35, 131)
        Me.unlYear4.TabIndex = 0
        '
        'unlYear3
        '
        Me.unlYear3.Location = New System.Drawing.Point(35, 0)
        Me.unlYear3.Name = "unlYear3"
        Me.unlYear3.NumericValue = 0
        Me.unlYear3.Size = New System.Drawing.Size(35, 131)
        Me.unlYear3.TabIndex = 1
        '
        'uctDateL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.unlYear3)
        Me.Controls.Add(Me.unlYear4)
        Me.Controls.Add(Me.unlDay1)
        Me.Controls.Add(Me.unsDay2)
        Me.Controls.Add(Me.unlMonth1)
        Me.Controls.Add(Me.unsMonth2)
        Me.Controls.Add(Me.unlYear1)
        Me.Controls.Add(Me.unlYear2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "uctDateL"
        Me.Size = New System.Drawing.Size(335, 131)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents unlDay1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unsDay2 As ZenvaVex.UserControl.uctNumericS
    Friend WithEvents unlMonth1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unsMonth2 As ZenvaVex.UserControl.uctNumericS
    Friend WithEvents unlYear1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlYear2 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents unlYear4 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlYear3 As ZenvaVex.UserControl.uctNumericL

End Class
