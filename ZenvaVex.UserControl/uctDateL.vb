' Edits a date as eight single-digit controls, one per character of its yyyyMMdd form. Setting
' Value splits the formatted date into the digits. Reading Value joins the digits into a
' yyyy/MM/dd string and parses it with DateValue.
Option Explicit On
Option Strict On

<System.Drawing.ToolboxBitmap(GetType(uctDateL), "uctDate.bmp")> _
Public Class uctDateL

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Caps the month tens digit at 1 and the day tens digit at 3.
    ''' </summary>
    Private Sub uctDateL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        unsMonth2.MaxValue = 1
        unsDay2.MaxValue = 3

    End Sub

    Private Sub msub_setValue(ByVal datValue As Date)
        ' Mid is 1-based: characters 1 to 4 are the year, 5 and 6 the month, and 7 and 8 the day.
        Dim strValue As String = Format(datValue, "yyyyMMdd")
        unlYear4.NumericValue = CInt(Mid(strValue, 1, 1))
        unlYear3.NumericValue = CInt(Mid(strValue, 2, 1))
        unlYear2.NumericValue = CInt(Mid(strValue, 3, 1))
        unlYear1.NumericValue = CInt(Mid(strValue, 4, 1))
        unsMonth2.NumericValue = CInt(Mid(strValue, 5, 1))
        unlMonth1.NumericValue = CInt(Mid(strValue, 6, 1))
        unsDay2.NumericValue = CInt(Mid(strValue, 7, 1))
        unlDay1.NumericValue = CInt(Mid(strValue, 8, 1))

    End Sub

    ''' <summary>
    ''' Any digit combination DateValue cannot parse, such as month 13, makes this return Nothing,
    ''' the default Date value, instead of throwing.
    ''' </summary>
    Private Function mfnc_datValue() As Date
        Try
            Return DateValue(unlYear4.NumericValue & unlYear3.NumericValue & _
                             unlYear2.NumericValue & unlYear1.NumericValue & "/" & _
                             unsMonth2.NumericValue & unlMonth1.NumericValue & "/" & _
                             unsDay2.NumericValue & unlDay1.NumericValue)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Property Value() As Date
        Get
            Return mfnc_datValue()
        End Get
        Set(ByVal Value As Date)
            msub_setValue(Value)
        End Set
    End Property

End Class
