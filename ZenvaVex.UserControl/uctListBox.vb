''' <summary>
''' Shows a list of strings taken from the first column of a DataTable and lets the user move the
''' selection through a pop-up picker. Setting ValueDataTable fills the list and m_strItemName; the
''' constructor does this with a 30-row ruler table. Double-clicking the list opens ListEntry over
''' it with m_intEntryLine neighbouring names centred on the selected item, and disables the list.
''' Clicking a picker row closes the picker and selects the matching item, while cmdCancel, shown
''' only with the picker, closes it without changing the selection. msub_setEntryHeight sizes the
''' picker and button again whenever the control, the line count or the picker font changes.
''' </summary>
Public Class uctListBox

    'ListBoxが持っている選択インデックス
    Private m_intSelectedIndex As Integer
    '定型テーブル
    Private m_objDataTable As System.Data.DataTable
    'エントリーする行数
    Private m_intEntryLine As Integer = 5
    'プログラム名
    Private m_strProgramName As String
    'リストの値
    Private m_strItemName() As String
    ''' <summary>
    ''' Shift that keeps the picker window inside the list: positive near the top, negative near the
    ''' bottom, zero otherwise; set when the picker opens and reused by ListEntry_Click and the
    ''' closing branch of msub_setEntry.
    ''' </summary>
    Private m_intAdd As Integer = 0
    '選択項目の位置
    Private m_intCheckIndex As Integer
    'サウンドファィル
    Private m_strWaveFileName As String = _
         System.Environment.ExpandEnvironmentVariables("%windir%") & _
         "\Media\Ding.wav"

#Region "イベント "
    '定型テーブルで初期化
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Used as the title of the message boxes raised by EntryLine and ProgramName.
        m_strProgramName = "チェックドリストボックス"
        '定形テーブルを作成(行数30行)
        Me.ValueDataTable() = mfnc_objDataTable(30, 1)
        '項目の高さを調整
        msub_setEntryHeight()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    'リサイズイベント
    Private Sub uctListBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '項目の高さを調整
        Call msub_setEntryHeight()
    End Sub

    'プレビュー情報
    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listview.DoubleClick
        '入力項目を選択したときの動作
        Call msub_setEntry()
    End Sub

    '選択値が変更されたときに発生するイベント
    Private Sub ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged

    End Sub

    '入力リストの選択の変更
    Private Sub ListEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListEntry.Click
        ' A tap below the picker's rows selects none of them and changes nothing.
        If ListEntry.SelectedIndex = -1 Then Exit Sub
        '選択された入力リストをプレビューに反映
        m_intCheckIndex = m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2) + ListEntry.SelectedIndex + m_intAdd
        ' Picker row r maps back through the same formula used to fill the picker: with 5 lines,
        ' selected index 10 and m_intAdd 0, row 3 gives 10 - 2 + 3 = 11; the picker is visible, so
        ' msub_setEntry takes its closing branch and selects that index.
        Call msub_setEntry()
    End Sub
    'キャンセルボタン
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '入力リストをクリアして非表示にする
        ListEntry.Items.Clear()
        ListEntry.Visible = False
        cmdCancel.Visible = ListEntry.Visible
        'プレビューを有効にする
        ListView.Enabled = True
    End Sub
#End Region

#Region "プロパティ "
    'プレビュー可視プロパティ
    Public Property ViewVisible() As Boolean
        Get
            ViewVisible = Me.listview.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.listview.Visible = Value
        End Set
    End Property
    '定形テーブルプロパティ
    Public Property ValueDataTable() As DataTable
        Get
            ValueDataTable = m_objDataTable
        End Get
        Set(ByVal Value As DataTable)
            Me.m_objDataTable = Value
            '入力リストをクリア
            ListEntry.Items.Clear()
            'プレビューをクリア
            ListView.Items.Clear()
            '値が入っていればプレビューに配置
            If not Value Is Nothing then
                ' The picker is hidden so that the next double-click rebuilds it from the new
                ' names; m_strItemName holds the trimmed first-column text that msub_setEntry
                ' copies into both lists.
                ListEntry.Visible = False
                '要素を確保
                ReDim m_strItemName(m_objDataTable.Rows.Count - 1)
                'リストボックスに要素を追加
                For L_intPutIndex As Integer = 0 To m_objDataTable.Rows.Count - 1
                    '項目名を保存
                    m_strItemName(L_intPutIndex) = m_objDataTable.Rows(L_intPutIndex).Item(0).ToString.Trim
                    'リストボックスに追加
                    ListView.Items.Add(m_strItemName(L_intPutIndex))
                Next
                'プレビューを表示
                ListView.Visible = True
            End If
        End Set
    End Property
    '選択されているインデックス番号取得プロパティ
    Public ReadOnly Property SelectedIndex() As Integer
        Get
            SelectedIndex = ListView.SelectedIndex
        End Get
    End Property
    '選択された項目プロパティ
    Public ReadOnly Property SelectedItem() As String
        Get
            SelectedItem = ListView.SelectedItem
        End Get
    End Property
    '入力行数プロパティ
    Public WriteOnly Property EntryLine() As Integer
        Set(ByVal value As Integer)
            ' Zero or negative counts show a message and leave the current count unchanged; any
            ' positive count is accepted.
            If value <= 0 Then
                Dim L_strMessage As String = "この指定は不正です。" & vbCrLf & _
                         "２行以上の値を指定して下さい" & vbCrLf & _
                         "設定を取り消します。"
                MsgBox(L_strMessage, MsgBoxStyle.Critical, m_strProgramName)
                Exit Property
            End If
            m_intEntryLine = value
            Call msub_setEntryHeight()
        End Set
    End Property
    '入力フォントプロパティ
    Public WriteOnly Property EntryFont() As Drawing.Font
        Set(ByVal Value As Drawing.Font)
            ListEntry.Font = Value
            '項目の高さを調整
            Call msub_setEntryHeight()
        End Set
    End Property
    'プレビューフォントプロパティ
    Public WriteOnly Property ViewFont() As Drawing.Font
        Set(ByVal Value As Drawing.Font)
            ListView.Font = Value
        End Set
    End Property
    '入力プロパティ
    Public WriteOnly Property ProgramName() As String
        Set(ByVal Value As String)
            ' A blank or whitespace-only name is refused, and the message box keeps the current
            ' name as its title.
            If Value.Trim = "" then
                Dim L_strMessage As String = "この指定は不正です。" & vbCrLf & _
                         "正しいプログラム名を指定して下さい" & vbCrLf & _
                         "設定を取り消します。"
                MsgBox(L_strMessage, MsgBoxStyle.Critical, m_strProgramName)
                Exit Property
            End If
            m_strProgramName = Value
        End Set
    End Property
    Public WriteOnly Property WaveFile() As String
        Set(ByVal Value As String)
            m_strWaveFileName = Value.Trim
            cmdCancel.WaveFileName = m_strWaveFileName
        End Set
    End Property
    'キャンセルボタンクリック色
    Public WriteOnly Property ClickColor() As Drawing.Color
        Set(ByVal Value As Drawing.Color)
            cmdCancel.ClickColor = Value
        End Set
    End Property
    'キャンセルボタンホバー色
    Public WriteOnly Property HoverColor() As Drawing.Color
        Set(ByVal Value As Drawing.Color)
            cmdCancel.HoverColor = Value
        End Set
    End Property
    'キャンセルボタン背景色
    Public WriteOnly Property LeaveColor() As Drawing.Color
        Set(ByVal Value As Drawing.Color)
            cmdCancel.LeaveColor = Value
            cmdCancel.BackColor = Value
        End Set
    End Property
#End Region

#Region "プライベートメソッド "
    '定型テーブルを作成
    Private Function mfnc_objDataTable(ByVal intRow As Integer, ByVal intCol As Integer) As System.Data.DataTable
        Dim objDataTable As New DataTable
        '列を定義

        'データカラム名の定義
        Dim objDataColumn As DataColumn
        'データ行の定義
        Dim objDataRow As DataRow = Nothing
        'データの値
        Dim strWork As String = ""

        ' "Col0"列を定義する
        objDataColumn = New DataColumn("Col0", GetType(System.String))
        ' DataTableオブジェクトに追加する
        objDataTable.Columns.Add(objDataColumn)

        '見出し行を作成
        objDataRow = objDataTable.NewRow()
        ' The ruler fills row 1, so the loop starts at 2 and each label matches its row number.
        strWork = "････*････1････*････2････*････3････*････4････*････5････*････6････*････7････*････8････*････9････*･･･10"
        objDataRow(0) = strWork
        objDataTable.Rows.Add(objDataRow)

        '見出し 
        For L_intPutIndex As Integer = 2 To intRow
            'データ行の定義
            objDataRow = objDataTable.NewRow()
            ' Labels are right-aligned to the width of intRow: with 30 rows, row 5 becomes one
            ' space plus "5行目", while row 12 gets no padding.
            strWork = Space(CStr(intRow).Length - CStr(L_intPutIndex).Length) & L_intPutIndex & "行目"
            objDataRow(0) = strWork
            objDataTable.Rows.Add(objDataRow)
        Next
        mfnc_objDataTable = objDataTable

    End Function
    '項目の高さを調整
    Private Sub msub_setEntryHeight()
        'プレビューをコントロールの高さよりちょっと高く設定してクリップ状態にする
        ListView.Height = Me.Height
        '入力リストの高さ=フォント * 1.5(傾き) * 行数 + 余白4
        ListEntry.Height = CInt(ListEntry.Font.Size * 1.5) * m_intEntryLine + 4
        'キャンセルボタンを配置するのに必要な高さを確保していなかったらその分を抜く
        If ListEntry.Height + 38 > ListView.Height Then
            ' Example: font size 12 and 5 lines give 18 * 5 + 4 = 94; in a control 120 high, 94 +
            ' 38 exceeds 120, so the picker is cut to 82, which leaves 38 pixels for the cancel
            ' button.
            ListEntry.Height = ListView.Height - 38
        End If
        '入力リストをプレビューの上に位置づけ
        ListEntry.Top = ListView.Top
        'キャンセルボタンをプレビューの最後に
        cmdCancel.Top = ListView.Height - cmdCancel.Height
        'キャンセルボタンの幅をプレビューの幅にする
        cmdCancel.Width = ListView.Width
    End Sub

    'チェックドした項目をプレビューに設定
    Private Sub msub_setEntry()
        Dim i As Integer = 0
        Dim j As Integer
        j = 0
        'エントリしないリストかアイテムが入っていなかったりしたらなにもしない
        If ListView.Items.Count = 0 Then
            ' With an empty list neither branch runs, so the picker and cancel button keep their
            ' current state.
            Exit Sub
        End If
        ' A hidden picker means this call opens it; a visible picker means it closes it, which in
        ' practice comes from ListEntry_Click because the list is disabled while the picker is
        ' shown.
        Select Case ListEntry.Visible = False
                Case True
                    '選択項目を「ListView」から取得し変数へ保持
                    m_intSelectedIndex = ListView.SelectedIndex
                    ' The half-window is CInt((lines - 1) / 2), which rounds halves to even: 5
                    ' lines give 2, 4 lines give 2, 6 lines give 2. With 30 items and 5 lines,
                    ' index 0 gets m_intAdd 2 and shows rows 0 to 4.
                    If m_intSelectedIndex < CInt((m_intEntryLine - 1) / 2) Then
                        m_intAdd = System.Math.Abs(m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2))
                    ElseIf m_intSelectedIndex > Math.Max(ListView.Items.Count - m_intEntryLine, 0) + CInt((m_intEntryLine - 1) / 2) Then
                        ' Past the last full window the shift is negative: with 30 items and 5
                        ' lines the limit is 25 + 2 = 27, so index 29 gets m_intAdd -2 and shows
                        ' rows 25 to 29. With fewer items than lines, the limit falls back to the
                        ' half-window and the window starts at 0.
                        m_intAdd = -1 * System.Math.Abs((m_intSelectedIndex - (Math.Max(ListView.Items.Count - m_intEntryLine, 0) + CInt((m_intEntryLine - 1) / 2))))
                    Else
                        m_intAdd = 0
                    End If
                    '入力定型要素をクリア
                    ListEntry.Items.Clear()
                    '選択項目を中心に入力定型を作成
                    For i = 0 To Math.Min(m_intEntryLine, ListView.Items.Count) - 1
                        ' The window start is the selection minus the half-window plus the shift,
                        ' so j runs over consecutive indices from there.
                        j = m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2) + i + m_intAdd
                        '入力リストに項目を追加
                        ListEntry.Items.Add(m_strItemName(j))
                    Next
                    'リストボックスを無効にする
                    ListView.Enabled = False
                    'リストボックスを消して代わりに入力定型を表示
                    ListEntry.Visible = True
                ' Uses the m_intSelectedIndex and m_intAdd saved at opening, so it covers the same
                ' window the picker showed.
                Case Else
                    For i = 0 To Math.Min(m_intEntryLine, ListView.Items.Count) - 1
                        j = m_intSelectedIndex - CInt((m_intEntryLine - 1) / 2) + i + m_intAdd
                        'プレビューに設定
                        ListView.Items(j) = m_strItemName(j)
                    Next
                    'リストボックスを有効にする
                    ListView.Enabled = True
                    '入力定形を非表示
                    ListEntry.Visible = False
                    'プレビューの選択する
                    ListView.SelectedIndex = m_intCheckIndex
            End Select
            'キャンセルボタンは入力定形が表示されている時のみ表示
            cmdCancel.Visible = ListEntry.Visible
    End Sub
#End Region
End Class
