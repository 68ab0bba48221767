''' <summary>
''' Edits a date as six single-digit controls, two each for the year, month and day, with Value as
''' the only way in or out. Setting Value writes the last six characters of the yyyyMMdd text into
''' those controls, so the century is dropped. Getting Value rebuilds the date from the controls and
''' returns Nothing when they form no valid date.
''' </summary>
Public Class uctDateS
    Private m_datValue As Date

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub uctDateS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the tens digits are capped, so a month such as 19 or a day such as 39 can still be
        ' entered; mfnc_datValue then fails to parse and returns Nothing.
        Me.unsMonth2.MaxValue = 1
        Me.unsDay2.MaxValue = 3
    End Sub

    Private Sub msub_setValue(ByVal datValue As Date)
        Dim strTemp As String
        strTemp = Format(datValue, "yyyyMMdd")
        ' Characters 3 and 4 are the year's tens and units; a year ending in 47 puts 4 in unlYear2
        ' and 7 in unlYear1.
        Me.unlYear2.NumericValue = CInt(Mid(strTemp, 3, 1))
        Me.unlYear1.NumericValue = CInt(Mid(strTemp, 4, 1))
        Me.unsMonth2.NumericValue = CInt(Mid(strTemp, 5, 1))
        Me.unlMonth1.NumericValue = CInt(Mid(strTemp, 6, 1))
        Me.unsDay2.NumericValue = CInt(Mid(strTemp, 7, 1))
        Me.unlDay1.NumericValue = CInt(Mid(strTemp, 8, 1))

    End Sub

    Private Function mfnc_datValue() As Date
        Try
            ' The text is built as YY/MM/DD from single digits and read in that field order. The
            ' current culture decides the century of the two-digit year.
            mfnc_datValue = Date.ParseExact(Me.unlYear2.NumericValue & _
                Me.unlYear1.NumericValue & "/" & _
                Me.unsMonth2.NumericValue & _
                Me.unlMonth1.NumericValue & "/" & _
                Me.unsDay2.NumericValue & _
                Me.unlDay1.NumericValue, "yy'/'MM'/'dd", Nothing)
        Catch e As Exception
            mfnc_datValue = Nothing
        End Try
    End Function

    Public Property Value() As Date
        Set(ByVal RHS As Date)
            msub_setValue(RHS)
        End Set
        Get
            Value = mfnc_datValue()
        End Get
    End Property
End Class
