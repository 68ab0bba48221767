''' <summary>
''' Steps one value with up and down buttons, wrapping between 0 and a maximum set through MaxValue.
''' Both handlers read and write txtNumeric.Value as text and re-centre it after each press.
''' NumericValue converts that text to and from Integer.
''' </summary>
Public Class uctNumericS
    Dim m_intMaxValue As Integer = 3

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        If Me.txtNumeric.Value Is Nothing Then
            Me.txtNumeric.Value = CStr(0)
        ElseIf CDbl(txtNumeric.Value) >= m_intMaxValue Then
            Me.txtNumeric.Value = CStr(0)
        Else
            Me.txtNumeric.Value = CStr(CDbl(Me.txtNumeric.Value) + 1)
        End If
        Me.txtNumeric.TextAlign = HorizontalAlignment.Center
    End Sub

    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        If Me.txtNumeric.Value Is Nothing Then
            Me.txtNumeric.Value = CStr(0)
        ElseIf CDbl(txtNumeric.Value) = 0 Then
            Me.txtNumeric.Value = CStr(m_intMaxValue)
        Else
            Me.txtNumeric.Value = CStr(CDbl(Me.txtNumeric.Value) - 1)
        End If
        Me.txtNumeric.TextAlign = HorizontalAlignment.Center
    End Sub

    Public WriteOnly Property MaxValue() As Integer
        Set(ByVal Value As Integer)
            m_intMaxValue = Value
        End Set
    End Property
    Public Property NumericValue() As Integer
        Get
            Return CInt(txtNumeric.Value)
        End Get
        Set(ByVal Value As Integer)
            txtNumeric.Value = CStr(Value)
        End Set
    End Property

End Class
