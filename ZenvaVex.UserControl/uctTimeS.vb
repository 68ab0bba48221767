''' <summary>
''' Edits a time of day as four single digits for hours and minutes. Value writes a DateTime into
''' the digits and reads them back with seconds fixed at zero.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(uctTimeS), "uctTime.bmp")> _
Public Class uctTimeS

    Private Sub uctTimeS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        unsHour2.MaxValue = 2
        unsMinute2.MaxValue = 5
    End Sub

    Private Sub msub_setValue(ByVal datValue As DateTime)
        ' HHmm gives 24-hour, zero-padded digits, so 09:30 becomes 0930 and the seconds are
        ' dropped.
        Dim strDateTime As String = Format(datValue, "HHmm")

        unsHour2.NumericValue = CInt(Mid(strDateTime, 1, 1))
        unlHour1.NumericValue = CInt(Mid(strDateTime, 2, 1))
        unsMinute2.NumericValue = CInt(Mid(strDateTime, 3, 1))
        unlMinute1.NumericValue = CInt(Mid(strDateTime, 4, 1))
    End Sub

    Private Function mfnc_datValue() As DateTime
        Dim strDateTime As String
        Try
            ' Digits 0,9,3,0 give 09:30:00.1; a combination such as hour 29 fails to parse, and
            ' the catch returns the default DateTime.
            strDateTime = unsHour2.NumericValue & unlHour1.NumericValue & ":" & unsMinute2.NumericValue & unlMinute1.NumericValue & ":00" & "." & 1
            mfnc_datValue = TimeValue(strDateTime)
        Catch ex As Exception
            mfnc_datValue = Nothing
            Exit Function
        End Try
    End Function

    Public Property Value() As DateTime
        Get
            Return mfnc_datValue()
        End Get
        Set(ByVal Value As DateTime)
            msub_setValue(Value)
        End Set
    End Property
End Class
