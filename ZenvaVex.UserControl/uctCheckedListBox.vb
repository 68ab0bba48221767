' Lists every row of a one-column table with a □ or ■ mark, and lets the user flip marks through a
' small pop-up pane laid over the list. Double-clicking an item opens the pane on a window of
' EntryLine rows around it. Clicking a pane row flips that row's mark, copies the window back into
' the list and closes the pane; the cancel button closes it without copying. Marks and names live
' in two parallel arrays indexed like the table rows, and CheckedIndex and CheckedItem expose
' them.
Option Explicit On
Option Strict On

<System.Drawing.ToolboxBitmap(GetType(uctCheckedListBox), "uctCheckedListBox.bmp")> _
Public Class uctCheckedListBox
    '出力項目の非選択項目を表示する
    '選択した場合選択項目に変更する
    '選択済み項目は選択解除可能


    Dim m_intSelectedIndex As Integer  '必ず一旦選択が行われる
    Dim m_objDataTable As System.Data.DataTable
    ''' <summary>
    ''' Number of rows shown in the pop-up pane; it also sets the pane's height.
    ''' </summary>
    Dim m_intEntryLine As Integer = 5
    Dim m_strProgramName As String
    ''' <summary>
    ''' One mark per table row, □ for unchecked and ■ for checked; the same index addresses
    ''' m_strItemName and the list items.
    ''' </summary>
    Dim m_strChecked() As String
    Dim m_strItemName() As String
    ''' <summary>
    ''' Shift that keeps the window inside the list near its first and last items; it is negative
    ''' near the end.
    ''' </summary>
    Dim m_intAdd As Integer = 0
    Dim m_intCheckIndex As Integer        '選択が行われた時のチェックボックス配列の値
    Dim m_strWaveFileName As String = System.Environment.ExpandEnvironmentVariables("%windir%") & "\Media\Ding.wav"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_strProgramName = "チェックドリストボックス"
        cmdCancel.Volume = 200

        ' Loads a 30-row sample table until a caller sets ValueDataTable.
        Me.ValueDataTable = mfnc_objDataTable(30, 1)
        msub_setEntryHeight()


    End Sub

    ''' <summary>
    ''' Builds a one-column string table with a ruler row first, then rows 2 to intRow labelled with
    ''' their number.
    ''' </summary>
    Private Function mfnc_objDataTable(ByVal intRow As Integer, ByVal intCol As Integer) As System.Data.DataTable
        Dim objTable As System.Data.DataTable = New System.Data.DataTable
        Dim objRow As System.Data.DataRow = Nothing
        Dim strDataString As String = ""
        Dim objColumn As System.Data.DataColumn
        Dim intX As Integer

        objColumn = New System.Data.DataColumn("Col0", GetType(System.String))
        objTable.Columns.Add(objColumn)

        objRow = objTable.NewRow()
        strDataString = "････*････1････*････2････*････3････*････4････*････5････*････6････*････7････*････8････*････9････*･･･10"
        objRow(0) = strDataString
        objTable.Rows.Add(objRow)

        For intX = 2 To intRow
            objRow = objTable.NewRow()
            ' Left-pads the number to the width of intRow: intRow 30 and intX 5 give one space and
            ' " 5行目". The ValueDataTable setter trims each name, so the list does not keep the
            ' padding.
            strDataString = Space(CType(intRow, String).Length - CType(intX, String).Length) & intX & "行目"
            objRow(0) = strDataString
            objTable.Rows.Add(objRow)
        Next
        Return objTable


    End Function


    Private Sub chkListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkListView.DoubleClick

        msub_setEntry()

    End Sub

    Private Sub chkListEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkListEntry.Click

        ' A click below the pane's rows selects none of them and changes nothing.
        If chkListEntry.SelectedIndex = -1 Then Exit Sub
        ' The window's first array index plus the clicked row gives the item index: with EntryLine
        ' 5, selected index 10 and no shift, pane row 1 maps to 10 - 2 + 1 = 9.
        m_intCheckIndex = m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2) + chkListEntry.SelectedIndex + m_intAdd

        If m_strChecked(m_intCheckIndex) = "□" Then
            m_strChecked(m_intCheckIndex) = "■"
        Else
            m_strChecked(m_intCheckIndex) = "□"
        End If

        msub_setEntry()


    End Sub

    ''' <summary>
    ''' Toggles the pane. When it is hidden, this opens it on the window around the selected item.
    ''' When it is shown, this writes the window's marks back into the list and closes it. The
    ''' closing path reuses m_intSelectedIndex and m_intAdd from the opening, so the written rows
    ''' match the ones shown.
    ''' </summary>
    Private Sub msub_setEntry()
        Dim intX As Integer = 0
        Dim intY As Integer

        If chkListView.Items.Count = 0 Then
            Exit Sub
        End If

        If Not chkListEntry.Visible Then

            m_intSelectedIndex = chkListView.SelectedIndex

            ' The half-window size uses CInt, which rounds halves to even: EntryLine 5 gives 2, 4
            ' gives 2 and 2 gives 0. Near the top the shift pushes the window down, so 30 items,
            ' EntryLine 5 and index 0 give shift 2 and rows 0 to 4.
            If m_intSelectedIndex < CInt((m_intEntryLine - 1) / 2) Then
                m_intAdd = Math.Abs(m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2))
            ElseIf m_intSelectedIndex > Math.Max(chkListView.Items.Count - m_intEntryLine, 0) + CInt((m_intEntryLine - 1) / 2) Then
                m_intAdd = Math.Abs(m_intSelectedIndex - (Math.Max(chkListView.Items.Count - m_intEntryLine, 0) + CInt((m_intEntryLine - 1) / 2))) * -1
            Else
                m_intAdd = 0
            End If

            chkListEntry.Items.Clear()

            ' Shows at most EntryLine rows, or fewer when the list is shorter.
            For intX = 0 To Math.Min(m_intEntryLine, chkListView.Items.Count) - 1
                intY = m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2) + intX + m_intAdd
                chkListEntry.Items.Add(System.String.Concat(m_strChecked(intY), " ", m_strItemName(intY)))
            Next

            ' Disabling the list keeps the user from changing its selection while the pane is
            ' open.
            chkListView.Enabled = False

            chkListEntry.Visible = True
        Else
            For intX = 0 To Math.Min(m_intEntryLine, chkListView.Items.Count) - 1
                intY = m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2) + intX + m_intAdd
                chkListView.Items(intY) = System.String.Concat(m_strChecked(intY), " ", m_strItemName(intY))

            Next

            chkListView.Enabled = True
            chkListEntry.Visible = False

            ' Reselects the item just toggled.
            chkListView.SelectedIndex = m_intCheckIndex

        End If

        ' The cancel button is visible exactly while the pane is.
        cmdCancel.Visible = chkListEntry.Visible

    End Sub

    ''' <summary>
    ''' Closes the pane without touching the marks or the list items.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        chkListEntry.Items.Clear()

        chkListEntry.Visible = False

        cmdCancel.Visible = chkListEntry.Visible

        chkListView.Enabled = True


    End Sub


    '---------------------------------------------------------------------
    'プロパティ
    '---------------------------------------------------------------------

    Public Property ViewVisible() As Boolean
        Get
            Return chkListView.Visible
        End Get
        Set(ByVal Value As Boolean)
            chkListView.Visible = Value
        End Set
    End Property

    Public Property ValueDataTable() As System.Data.DataTable
        Get
            Return m_objDataTable
        End Get
        Set(ByVal Value As System.Data.DataTable)
            ' Replacing the table resets every mark to □ and rebuilds the list from each row's
            ' first column, trimmed. Nothing only clears both lists.
            m_objDataTable = Value
            chkListEntry.Items.Clear()
            chkListView.Items.Clear()
            If Not Value Is Nothing Then
                chkListEntry.Visible = False
                ReDim m_strChecked(m_objDataTable.Rows.Count - 1)
                ReDim m_strItemName(m_objDataTable.Rows.Count - 1)
                Dim intCount As Integer
                For intCount = 0 To m_objDataTable.Rows.Count - 1
                    m_strChecked(intCount) = "□"
                    m_strItemName(intCount) = m_objDataTable.Rows(intCount).Item(0).ToString.Trim
                    chkListView.Items.Add(System.String.Concat(m_strChecked(intCount), " ", m_strItemName(intCount)))

                Next
                chkListView.Visible = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any mark other than □ counts as checked, and the result follows table row order.
    ''' </summary>
    Public ReadOnly Property CheckedIndex() As Boolean()
        Get
            Dim X As Integer
            Dim aryBoolean(m_strChecked.Length - 1) As Boolean

            For X = 0 To m_strChecked.Length - 1
                If m_strChecked(X) = "□" Then
                    aryBoolean(X) = False
                Else
                    aryBoolean(X) = True
                End If
            Next

            Return aryBoolean


        End Get
    End Property

    ''' <summary>
    ''' Holds every row's name, checked or not, and pairs with CheckedIndex by position. The
    ''' internal array itself is returned.
    ''' </summary>
    Public ReadOnly Property CheckedItem() As String()
        Get
            Return m_strItemName
        End Get
    End Property


    Public WriteOnly Property EntryLine() As Integer
        Set(ByVal Value As Integer)
            ' Zero or negative values show a critical message titled with the program name and
            ' keep the previous setting.
            If Value <= 0 Then

                Dim strMessage As String
                strMessage = "この指定は不正です。" & vbCrLf & _
                            "２行以上の値を指定して下さい" & vbCrLf & _
                            "設定を取り消します。"

                MsgBox(strMessage, MsgBoxStyle.Critical, m_strProgramName)
                Exit Property
            End If
            m_intEntryLine = Value
            msub_setEntryHeight()


        End Set
    End Property


    Public WriteOnly Property EntryFont() As System.Drawing.Font
        Set(ByVal Value As System.Drawing.Font)
            chkListEntry.Font = Value
            msub_setEntryHeight()
        End Set
    End Property

    Public WriteOnly Property ViewFont() As System.Drawing.Font
        Set(ByVal Value As System.Drawing.Font)
            chkListView.Font = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets the title used for this control's message boxes; blank values are refused and the old
    ''' title is kept.
    ''' </summary>
    Public WriteOnly Property ProgramName() As String
        Set(ByVal Value As String)
            If Value.Trim = "" Then
                Dim strMessage As String
                strMessage = "この指定は不正です。" & vbCrLf & _
                            "正しいプログラム名を指定して下さい" & vbCrLf & _
                            "設定を取り消します。"

                MsgBox(strMessage, MsgBoxStyle.Critical, m_strProgramName)
                Exit Property
            End If
            m_strProgramName = Value

        End Set
    End Property

    '---------------------------------------------------------------------
    '控えめオートサイズ
    '---------------------------------------------------------------------
    Private Sub msub_setEntryHeight()

        ' The list always fills the control's full height.
        chkListView.Height = Me.Height

        ' Gives each row about 1.5 times the font size, plus 4 pixels. A 9-point font gives
        ' CInt(13.5) = 14, and 14 * 5 + 4 = 74.
        chkListEntry.Height = CInt(chkListEntry.Font.Size * 1.5) * m_intEntryLine + 4

        ' Caps the pane so at least 38 pixels of the list remain below it.
        If chkListEntry.Height + 38 > chkListView.Height Then
            chkListEntry.Height = chkListView.Height - 38
        End If

        chkListEntry.Top = chkListView.Top
        ' Pins the cancel button to the list's bottom edge at the list's full width.
        cmdCancel.Top = chkListView.Height - cmdCancel.Height
        cmdCancel.Width = chkListView.Width

    End Sub

    Public WriteOnly Property WaveFile() As String
        Set(ByVal Value As String)
            m_strWaveFileName = Value.Trim
            ' The trimmed path is passed on to the cancel button.
            cmdCancel.WaveFileName = m_strWaveFileName
        End Set
    End Property

    Public WriteOnly Property ClickColor() As System.Drawing.Color
        Set(ByVal Value As System.Drawing.Color)
            cmdCancel.ClickColor = Value
        End Set
    End Property

    Public WriteOnly Property HoverColor() As System.Drawing.Color
        Set(ByVal Value As System.Drawing.Color)
            cmdCancel.HoverColor = Value
        End Set
    End Property

    Public WriteOnly Property LeaveColor() As System.Drawing.Color
        Set(ByVal Value As System.Drawing.Color)
            cmdCancel.LeaveColor = Value
            ' Also sets the current background, so the colour shows at once.
            cmdCancel.BackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Re-runs the sizing whenever the control is resized.
    ''' </summary>
    Private Sub uctCheckedListBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        msub_setEntryHeight()
    End Sub

End Class
