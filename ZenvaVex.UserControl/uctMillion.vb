''' <summary>
''' Shows a number as seven digit controls, unlNumeric7 holding the most significant digit and
''' unlNumeric1 the least. Setting Value formats the number and gives one character to each control.
''' Reading Value joins the controls' NumericValue in the same order and parses the result, so the
''' controls hold the only state.
''' </summary>
Public Class uctMillion

    Public Sub New()
        MyBase.New()

        'この呼び出しは, Windows フォーム デザイナで必要です.
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加してください

    End Sub

    ''' <summary>
    ''' Pads to seven digits, e.g. 12345 gives "0012345". Only the first seven characters are read,
    ''' so 12345678 shows 1234567. A negative value shows its digits without the sign.
    ''' </summary>
    Private Sub msub_setValue(ByVal dblValue As Double)
        Dim strValue As String
        ' Format rounds any fraction, so 12.6 gives "0000013": unlNumeric2 shows 1 and unlNumeric1
        ' shows 3.
        strValue = Format(Math.Abs(dblValue), "0000000")
        Me.unlNumeric7.NumericValue = CInt(Mid(strValue, 1, 1))
        Me.unlNumeric6.NumericValue = CInt(Mid(strValue, 2, 1))
        Me.unlNumeric5.NumericValue = CInt(Mid(strValue, 3, 1))
        Me.unlNumeric4.NumericValue = CInt(Mid(strValue, 4, 1))
        Me.unlNumeric3.NumericValue = CInt(Mid(strValue, 5, 1))
        Me.unlNumeric2.NumericValue = CInt(Mid(strValue, 6, 1))
        Me.unlNumeric1.NumericValue = CInt(Mid(strValue, 7, 1))
    End Sub

    Private Function mfnc_dblValue() As Double
        Dim dblValue As Double
        Dim strValue As String
        strValue = ""
        strValue &= Me.unlNumeric7.NumericValue
        strValue &= Me.unlNumeric6.NumericValue
        strValue &= Me.unlNumeric5.NumericValue
        strValue &= Me.unlNumeric4.NumericValue
        strValue &= Me.unlNumeric3.NumericValue
        strValue &= Me.unlNumeric2.NumericValue
        strValue &= Me.unlNumeric1.NumericValue
        ' Digits 0,0,1,2,3,4,5 join to "0012345", and CDbl drops the leading zeros to give 12345.
        dblValue = CDbl(strValue)
        Return dblValue
    End Function

    Public Property Value() As Double
        Get
            Return mfnc_dblValue()
        End Get
        Set(ByVal Value As Double)
            msub_setValue(Value)
        End Set
    End Property

End Class
