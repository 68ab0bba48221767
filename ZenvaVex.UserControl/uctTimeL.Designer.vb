<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctTimeL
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.unsHour2 = New ZenvaVex.UserControl.uctNumericS
        Me.unlHour1 = New ZenvaVex.UserControl.uctNumericL
        Me.unsMinute2 = New ZenvaVex.UserControl.uctNumericS
        Me.unlMinute1 = New ZenvaVex.UserControl.uctNumericL
        Me.unlSecond1 = New ZenvaVex.UserControl.uctNumericL
        Me.unsSecond2 = New ZenvaVex.UserControl.uctNumericS
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 27)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = ":"
        '
        'unsHour2
        '
        Me.unsHour2.Location = New System.Drawing.Point(0, 32)
        Me.unsHour2.Name = "unsHour2"
        Me.unsHour2.NumericValue = 0
        Me.unsHour2.Size = New System.Drawing.Size(35, 99)
        Me.unsHour2.TabIndex = 0
        '
        'unlHour1
        '
        Me.unlHour1.Location = New System.Drawing.Point(35, 0)
        Me.unlHour1.Name = "unlHour1"
        Me.unlHour1.NumericValue = 0
        Me.unlHour1.Size = New System.Drawing.Size(35, 131)
        Me.unlHour1.TabIndex = 1
        '
        'unsMinute2
        '
        Me.unsMinute2.Location = New System.Drawing.Point(97, 32)
        Me.unsMinute2.Name = "unsMinute2"
        Me.unsMinute2.NumericValue = 0
        Me.unsMinute2.Size = New System.Drawing.Size(35, 99)
        Me.unsMinute2.TabIndex = 2
        '
        'unlMinute1
        '
        Me.unlMinute1.Location = New System.Drawing.Point(132, 0)
        Me.unlMinute1.Name = "unlMinute1"
        Me.unlMinute1.NumericValue = 0
        Me.unlMinute1.Size = New System.Drawing.Size(35, 131)
        Me.unlMinute1.TabIndex = 3
        '
        'unlSecond1
        '
        Me.unlSecond1.Location = New System.Drawing.Point(230, 0)
        Me.unlSecond1.Name = "unlSecond1"
        Me.unlSecond1.NumericValue = 0
        Me.unlSecond1.Size = New System.Drawing.Size(35, 131)
        Me.unlSecond1.TabIndex = 5
        '
        'unsSecond2
        '
        Me.unsSecond2.Location = New System.Drawing.Point(195, 32)
        Me.unsSecond2.Name = "unsSecond2"
        Me.unsSecond2.NumericValue = 0
        Me.unsSecond2.Size = New System.Drawing.Size(35, 99)
        Me.unsSecond2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 27)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = ":"
        '
        'uctTimeL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.unlSecond1)
        Me.Controls.Add(Me.unsSecond2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.unlMinute1)
        Me.Controls.Add(Me.unsMinute2)
        Me.Controls.Add(Me.unlHour1)
        Me.Controls.Add(Me.unsHour2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "uctTimeL"
        Me.Size = New System.Drawing.Size(265, 131)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents unsHour2 As ZenvaVex.UserControl.uctNumericS
    Friend WithEvents unlHour1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unsMinute2 As ZenvaVex.UserControl.uctNumericS
    Friend WithEvents unlMinute1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unlSecond1 As ZenvaVex.UserControl.uctNumericL
    Friend WithEvents unsSecond2 As ZenvaVex.UserControl.uctNumericS
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
