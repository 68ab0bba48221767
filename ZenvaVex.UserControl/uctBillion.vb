' Shows a Double as ten single-digit selectors and reads it back from them. Setting Value writes
' one padded digit into each selector, and getting Value joins the selectors' digits, highest
' place first, into a number. The selectors hold the only state.
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' 10桁数値入力
''' </summary>
<ToolboxBitmap(GetType(uctBillion), "uctNumeric.bmp")> _
Public Class uctBillion

    ''' <summary>
    ''' Spreads the value over the selectors, unlNumeric10 holding the highest place and unlNumeric1
    ''' the units. Format pads to ten digits, so 42 becomes "0000000042", and so does -42, as its
    ''' sign has no place.
    ''' </summary>
    Private Sub msub_setValue(ByVal dblValue As Double)
        Dim strValue As String
        ' A fraction is rounded to a whole number by the zero placeholders, so 3.7 becomes
        ' "0000000004".
        strValue = Format(Math.Abs(dblValue), "0000000000")

        unlNumeric10.NumericValue = Mid(strValue, 1, 1)
        unlNumeric9.NumericValue = Mid(strValue, 2, 1)
        unlNumeric8.NumericValue = Mid(strValue, 3, 1)
        unlNumeric7.NumericValue = Mid(strValue, 4, 1)
        unlNumeric6.NumericValue = Mid(strValue, 5, 1)
        unlNumeric5.NumericValue = Mid(strValue, 6, 1)
        unlNumeric4.NumericValue = Mid(strValue, 7, 1)
        unlNumeric3.NumericValue = Mid(strValue, 8, 1)
        unlNumeric2.NumericValue = Mid(strValue, 9, 1)
        unlNumeric1.NumericValue = Mid(strValue, 10, 1)

    End Sub

    Private Function mfnc_dblValue() As Double
        Dim dblValue As Double
        Dim strValue As String

        ' Digits are appended from the highest place down, the same order msub_setValue writes
        ' them, so "0000000042" reads back as 42.
        strValue = ""
        strValue = strValue & unlNumeric10.NumericValue
        strValue = strValue & unlNumeric9.NumericValue
        strValue = strValue & unlNumeric8.NumericValue
        strValue = strValue & unlNumeric7.NumericValue
        strValue = strValue & unlNumeric6.NumericValue
        strValue = strValue & unlNumeric5.NumericValue
        strValue = strValue & unlNumeric4.NumericValue
        strValue = strValue & unlNumeric3.NumericValue
        strValue = strValue & unlNumeric2.NumericValue
        strValue = strValue & unlNumeric1.NumericValue
        ' The ten-character string is converted implicitly to Double, which drops the leading
        ' zeros.
        dblValue = strValue

        Return dblValue
    End Function

    Public Property Value() As Double
        Get
            ' Reads the selectors on every call, so digits the user changed in them are included.
            Return mfnc_dblValue()
        End Get
        Set(ByVal Value As Double)
            msub_setValue(Value)
        End Set
    End Property

End Class
