Namespace Global.ZenvaVex.CustomControl

    ''' <summary>
    ''' TextBox that takes only the characters its StyleMode, WhiteList and BlackList allow, up to
    ''' MaxFigure digits. It turns clrGotFocus while focused and clrError while its text breaks
    ''' those rules.
    ''' </summary>
    Public Class cctTextBox
        Inherits TextBox

        Public Enum genm_StyleMode
            Integer_
        End Enum

        Private m_enmStyleMode As genm_StyleMode = genm_StyleMode.Integer_
        Private m_intMaxFigure As Integer
        Private m_strFormatString As String = ""
        Private m_strWhiteList As String = ""
        Private m_strBlackList As String = ""
        Private m_clrGotFocus As Color = Color.Yellow
        Private m_clrError As Color = Color.Pink

        ''' <summary>
        ''' A BlackList character is always refused; a WhiteList character is taken even where the
        ''' style refuses it. MaxFigure 0 or less sets no cap on the digits.
        ''' </summary>
        Private Function mfnc_blnCheck(ByVal strText As String) As Boolean
            Dim intFigure As Integer = 0
            For Each chrValue As Char In strText
                If m_strBlackList.IndexOf(chrValue) >= 0 Then Return False
                If chrValue >= "0"c AndAlso chrValue <= "9"c Then
                    intFigure += 1
                ElseIf m_strWhiteList.IndexOf(chrValue) < 0 AndAlso m_enmStyleMode = genm_StyleMode.Integer_ Then
                    Return False
                End If
            Next
            Return m_intMaxFigure <= 0 OrElse intFigure <= m_intMaxFigure
        End Function

        Private Sub msub_setColor(ByVal blnFocused As Boolean)
            If Not mfnc_blnCheck(Me.Text) Then
                Me.BackColor = m_clrError
            ElseIf blnFocused Then
                Me.BackColor = m_clrGotFocus
            Else
                Me.BackColor = SystemColors.Window
            End If
        End Sub

        ''' <summary>
        ''' A typed character is dropped when the text it would make breaks the rules. Control keys
        ''' such as Backspace always pass.
        ''' </summary>
        Private Sub cctTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
            If Char.IsControl(e.KeyChar) Then Exit Sub
            e.Handled = Not mfnc_blnCheck(Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, e.KeyChar))
        End Sub

        Private Sub cctTextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
            msub_setColor(True)
        End Sub

        Private Sub cctTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
            msub_setColor(False)
        End Sub

        Private Sub cctTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
            msub_setColor(Me.Focused)
        End Sub

        Public WriteOnly Property StyleMode() As genm_StyleMode
            Set(ByVal Value As genm_StyleMode)
                m_enmStyleMode = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing while the box is blank. A set value that isn't blank is formatted with
        ''' FormatString, where one is set.
        ''' </summary>
        Public Property Value() As String
            Get
                If Me.Text.Length = 0 Then Return Nothing
                Return Me.Text
            End Get
            Set(ByVal Value As String)
                If m_strFormatString.Length > 0 AndAlso IsNumeric(Value) Then
                    Value = Format(CDbl(Value), m_strFormatString)
                End If
                Me.Text = Value
            End Set
        End Property

        Public WriteOnly Property MaxFigure() As Integer
            Set(ByVal Value As Integer)
                m_intMaxFigure = Value
            End Set
        End Property

        Public WriteOnly Property FormatString() As String
            Set(ByVal Value As String)
                m_strFormatString = Value
            End Set
        End Property

        Public WriteOnly Property WhiteList() As String
            Set(ByVal Value As String)
                m_strWhiteList = Value
            End Set
        End Property

        Public WriteOnly Property BlackList() As String
            Set(ByVal Value As String)
                m_strBlackList = Value
            End Set
        End Property

        Public WriteOnly Property clrGotFocus() As Color
            Set(ByVal Value As Color)
                m_clrGotFocus = Value
            End Set
        End Property

        Public WriteOnly Property clrError() As Color
            Set(ByVal Value As Color)
                m_clrError = Value
            End Set
        End Property

    End Class

End Namespace
