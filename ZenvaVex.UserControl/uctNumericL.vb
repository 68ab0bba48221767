''' <summary>
''' Holds one digit as text in txtNumeric.Value, which three buttons step within 0 to 9 and
''' NumericValue reads and writes as an Integer. Each button handler treats an empty value as 0,
''' parses the text with CDbl, writes the new digit back as a string and re-centres the text.
''' </summary>
Public Class uctNumericL

    ''' <summary>
    ''' Adding 5 wraps within 0 to 9, e.g. 7 gives 2 and 3 gives 8. An empty value becomes 0.
    ''' </summary>
    Private Sub cmdLargeUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLargeUp.Click
        If Me.txtNumeric.Value Is Nothing Then
            Me.txtNumeric.Value = CStr(0)
        ElseIf CDbl(txtNumeric.Value) >= 5 Then
            Me.txtNumeric.Value = CStr(CDbl(Me.txtNumeric.Value) - 5)
        Else
            Me.txtNumeric.Value = CStr(CDbl(Me.txtNumeric.Value) + 5)
        End If
        Me.txtNumeric.TextAlign = HorizontalAlignment.Center
    End Sub

    ''' <summary>
    ''' Goes from 9 back to 0. An empty value becomes 0.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        If Me.txtNumeric.Value Is Nothing Then
            Me.txtNumeric.Value = CStr(0)
        ElseIf CDbl(txtNumeric.Value) >= 9 Then
            Me.txtNumeric.Value = CStr(0)
        Else
            Me.txtNumeric.Value = CStr(CDbl(Me.txtNumeric.Value) + 1)
        End If
        Me.txtNumeric.TextAlign = HorizontalAlignment.Center
    End Sub

    ''' <summary>
    ''' Goes from 0 to 9. An empty value becomes 0.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        If Me.txtNumeric.Value Is Nothing Then
            Me.txtNumeric.Value = CStr(0)
        ElseIf CDbl(txtNumeric.Value) = 0 Then
            Me.txtNumeric.Value = CStr(9)
        Else
            Me.txtNumeric.Value = CStr(CDbl(Me.txtNumeric.Value) - 1)
        End If
        Me.txtNumeric.TextAlign = HorizontalAlignment.Center
    End Sub

    Public Property NumericValue() As Integer
        Get
            Return CInt(txtNumeric.Value)
        End Get
        Set(ByVal Value As Integer)
            ' Stored as a string, which is why the handlers parse it back with CDbl before
            ' comparing.
            txtNumeric.Value = CStr(Value)
        End Set
    End Property

End Class
