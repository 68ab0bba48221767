Imports System.Reflection
Imports ZenvaVex.CustomControl
Imports ZenvaVex.UserControl

''' <summary>
''' The controls of ZenvaVex.UserControl, each hosted on a shown form and driven through its
''' buttons and events.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each Fact and calls Dispose after it, so every
    ''' test gets its own host form and no control carries over.
    ''' </summary>
    Private m_frmHost As New Form

    Public Sub Dispose() Implements IDisposable.Dispose
        m_frmHost.Dispose()
    End Sub

    ''' <summary>
    ''' Adding the control and showing the host creates its window handle, and DoEvents lets the
    ''' pending layout and focus messages run before the test drives it; returning ctl with its own
    ''' type lets a test write Host(New X) and keep the result typed.
    ''' </summary>
    Private Function Host(Of T As Control)(ByVal ctl As T) As T
        m_frmHost.Controls.Add(ctl)
        m_frmHost.Show()
        Application.DoEvents()
        Return ctl
    End Function

    ''' <summary>
    ''' Raises a control's event as Windows Forms does, through its protected On method.
    ''' </summary>
    Private Shared Sub Raise(ByVal ctl As Control, ByVal strEvent As String, ByVal e As EventArgs)
        ' On methods are protected, so reflection looks up the one that takes e's runtime type; a
        ' MouseEventArgs therefore selects OnMouseDown(MouseEventArgs). Calling it raises the
        ' event as a real message would, so the control's Handles clauses run.
        ctl.GetType().GetMethod("On" & strEvent, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>
    ''' Find searches the whole control tree by Name, so strButton must be the designer name such as
    ''' cmdUp; PerformClick raises Click without any mouse input.
    ''' </summary>
    Private Shared Sub Click(ByVal ctl As Control, ByVal strButton As String, Optional ByVal intTimes As Integer = 1)
        For intTime As Integer = 1 To intTimes
            Find(Of Button)(ctl, strButton).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' A KeyPress handler refuses a key by setting Handled, so True means the box would take
    ''' chrKey; the text itself never changes, because only the event is raised.
    ''' </summary>
    Private Shared Function Typed(ByVal txt As cctTextBox, ByVal chrKey As Char) As Boolean
        Dim e As New KeyPressEventArgs(chrKey)
        Raise(txt, "KeyPress", e)
        Return Not e.Handled
    End Function

    <Fact>
    Public Sub SmallWheelWrapsAtItsMaxValue()
        ' The small wheel's default top is 3: three ups from 0 reach 3, a fourth wraps to 0, and a
        ' down from 0 wraps back to the top; once MaxValue is 5 the same wrap happens at 5.
        Dim uns As uctNumericS = Host(New uctNumericS)
        Click(uns, "cmdUp", 3)
        Assert.Equal(3, uns.NumericValue)
        Click(uns, "cmdUp")
        Assert.Equal(0, uns.NumericValue)
        Click(uns, "cmdDown")
        Assert.Equal(3, uns.NumericValue)
        uns.MaxValue = 5
        uns.NumericValue = 5
        Click(uns, "cmdUp")
        Assert.Equal(0, uns.NumericValue)
        Click(uns, "cmdDown")
        Assert.Equal(5, uns.NumericValue)
    End Sub

    <Fact>
    Public Sub LargeWheelWrapsAtNineAndPlusFiveWraps()
        ' The large wheel wraps at 9 both ways, and cmdLargeUp adds five modulo ten: 7 gives 12,
        ' shown as 2, while 3 gives 8 without wrapping.
        Dim unl As uctNumericL = Host(New uctNumericL)
        Click(unl, "cmdDown")
        Assert.Equal(9, unl.NumericValue)
        Click(unl, "cmdUp")
        Assert.Equal(0, unl.NumericValue)
        unl.NumericValue = 7
        Click(unl, "cmdLargeUp")
        Assert.Equal(2, unl.NumericValue)
        unl.NumericValue = 3
        Click(unl, "cmdLargeUp")
        Assert.Equal(8, unl.NumericValue)
    End Sub

    <Fact>
    Public Sub WheelTextBoxTakesOneDigitOnly()
        ' With SelectAll the typed key replaces the whole text, so the check sees one character;
        ' with the caret after the shown digit, a second digit would make two and is refused.
        ' Backspace, code 8, is a control key and passes.
        Dim txt As cctTextBox = Find(Of cctTextBox)(Host(New uctNumericL), "txtNumeric")
        txt.SelectAll()
        Assert.True(Typed(txt, "4"c))
        Assert.False(Typed(txt, "a"c))
        Assert.True(Typed(txt, ChrW(8)))
        txt.Select(1, 0)
        Assert.False(Typed(txt, "4"c))
    End Sub

    <Fact>
    Public Sub CctTextBoxListsFigureCapErrorColourAndFormat()
        ' The second button gives focus somewhere to go later, so LostFocus can be raised on the
        ' text box.
        Dim cmdOther As Button = Host(New Button)
        Dim txt As cctTextBox = Host(New cctTextBox With {.WhiteList = "-", .BlackList = "7", .MaxFigure = 3, .clrGotFocus = Color.Yellow, .clrError = Color.Pink})
        Assert.Null(txt.Value)
        ' WhiteList lets - through although the Integer_ style refuses non-digits, BlackList
        ' refuses 7 although it is a digit, and . is in neither list, so it is refused.
        Assert.True(Typed(txt, "-"c))
        Assert.False(Typed(txt, "7"c))
        Assert.False(Typed(txt, "."c))
        ' Text is set directly because Typed never inserts; with the caret at the end, another
        ' digit would make 1234, four figures against MaxFigure 3.
        txt.Text = "123"
        txt.Select(3, 0)
        Assert.False(Typed(txt, "4"c))
        ' Focus raises GotFocus, which gives a valid text clrGotFocus; setting 1a while focused
        ' fires TextChanged, and since the letter breaks the Integer_ style the error colour wins
        ' over the focus colour.
        txt.Focus()
        Assert.Equal(Color.Yellow, txt.BackColor)
        txt.Text = "1a"
        Assert.Equal(Color.Pink, txt.BackColor)
        txt.Text = "12"
        ' Moving focus away while the text is valid raises LostFocus and restores the system
        ' window colour.
        cmdOther.Focus()
        Assert.Equal(SystemColors.Window, txt.BackColor)
        ' IsNumeric("5") is True, so the setter formats 5.0 with 000 and gives 005; an empty
        ' string is not numeric, is stored as is, and Value reads it back as Nothing.
        txt.FormatString = "000"
        txt.Value = "5"
        Assert.Equal("005", txt.Value)
        txt.Value = ""
        Assert.Null(txt.Value)
    End Sub

    <Fact>
    Public Sub TimePickersSetAndReadTheirTime()
        ' uctTimeS is expected to keep only hours and minutes, so the 30 seconds read back as 00,
        ' while uctTimeL keeps seconds as well.
        Dim ucs As uctTimeS = Host(New uctTimeS)
        ucs.Value = #1:45:30 PM#
        Assert.Equal("13:45:00", Format(ucs.Value, "HH:mm:ss"))
        Dim ucl As uctTimeL = Host(New uctTimeL)
        ucl.Value = #1:05:09 PM#
        Assert.Equal("13:05:09", Format(ucl.Value, "HH:mm:ss"))
    End Sub

    <Fact>
    Public Sub DatePickersSetAndReadTheirDateAnImpossibleOneIsNothing()
        Dim ucs As uctDateS = Host(New uctDateS)
        ucs.Value = #12/15/2024#
        Assert.Equal(#12/15/2024#, ucs.Value)
        Dim ucl As uctDateL = Host(New uctDateL)
        ucl.Value = #1/31/2026#
        Assert.Equal(#1/31/2026#, ucl.Value)
        ' Turning the month's unlMonth1 wheel up from 1/31 gives month 2 with day 31, which is no
        ' date, so Value is Nothing; turning unlDay1 up on 4/30 gives April 31 and the same
        ' result.
        Click(Find(Of uctNumericL)(ucl, "unlMonth1"), "cmdUp")
        Assert.Equal(Nothing, ucl.Value)
        ucs.Value = #4/30/2024#
        Click(Find(Of uctNumericL)(ucs, "unlDay1"), "cmdUp")
        Assert.Equal(Nothing, ucs.Value)
        ' The year, month and day wheels are read in that order whatever the culture's date order.
        Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' VB date literals are always month first, so #2/1/2003# is February 1; under en-US a
        ' month-first parse would also give that, so the check shows that the wheels hold year,
        ' month and day. Finally restores the thread's culture so that later tests on this thread
        ' keep theirs.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            ucs.Value = #2/1/2003#
            Assert.Equal(#2/1/2003#, ucs.Value)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = objCulture
        End Try
    End Sub

    <Fact>
    Public Sub CountersSetAndReadTheirDigits()
        ' Counters read back as Double; setting 42 after 1234567 reads 42, so the higher wheels
        ' left over from the larger value are cleared. 9876543210 is beyond the Integer range,
        ' hence the Double literal.
        Dim ucm As uctMillion = Host(New uctMillion)
        ucm.Value = 1234567
        Assert.Equal(1234567.0, ucm.Value)
        ucm.Value = 42
        Assert.Equal(42.0, ucm.Value)
        Dim ucb As uctBillion = Host(New uctBillion)
        ucb.Value = 9876543210.0
        Assert.Equal(9876543210.0, ucb.Value)
        ' A negative value shows its digits without the sign.
        ucm.Value = -42
        Assert.Equal(42.0, ucm.Value)
        ucb.Value = -42
        Assert.Equal(42.0, ucb.Value)
    End Sub

    ''' <summary>
    ''' CStr on each item gives plain strings that Assert.Equal compares element by element with an
    ''' array or a Take or Skip sequence.
    ''' </summary>
    Private Shared Function Items(ByVal lst As ListBox) As String()
        Return lst.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
    End Function

    <Fact>
    Public Sub ListBoxPaneSelectsTheClickedRowCancelCloses()
        ' The default pane has 30 rows, 1行目 to 30行目, and a five-row entry pane; double-clicking
        ' index 10 opens the pane centred on it with rows 9 to 13 and disables the main list, and
        ' pane row 3 then selects index 11 and hides the pane.
        Dim ucl As uctListBox = Host(New uctListBox)
        Dim lstView As ListBox = Find(Of ListBox)(ucl, "ListView")
        Dim lstEntry As ListBox = Find(Of ListBox)(ucl, "ListEntry")
        Assert.Equal(30, lstView.Items.Count)
        Assert.Equal("2行目", lstView.Items(1))

        lstView.SelectedIndex = 10
        Raise(lstView, "DoubleClick", EventArgs.Empty)
        Assert.Equal({"9行目", "10行目", "11行目", "12行目", "13行目"}, Items(lstEntry))
        Assert.True(lstEntry.Visible)
        Assert.False(lstView.Enabled)
        lstEntry.SelectedIndex = 3
        Raise(lstEntry, "Click", EventArgs.Empty)
        Assert.False(lstEntry.Visible)
        Assert.Equal(11, ucl.SelectedIndex)
        Assert.Equal("12行目", ucl.SelectedItem)

        ' Cancel hides the pane and re-enables the list but leaves index 11, chosen earlier,
        ' selected.
        Raise(lstView, "DoubleClick", EventArgs.Empty)
        Click(ucl, "cmdCancel")
        Assert.False(lstEntry.Visible)
        Assert.True(lstView.Enabled)
        Assert.Equal(11, ucl.SelectedIndex)

        ' Assigning a table replaces all 30 default rows with the table's rows, trimmed, so " りんご
        ' " shows as りんご.
        Dim tbl As New DataTable
        tbl.Columns.Add("Name")
        tbl.Rows.Add(" りんご ")
        ucl.ValueDataTable = tbl
        Assert.Equal({"りんご"}, Items(lstView))
    End Sub

    <Fact>
    Public Sub ListBoxPaneShiftsInsideTheListAtEitherEnd()
        ' At either end the five-row pane cannot centre on the chosen row: for row 0 it shows rows
        ' 0 to 4, so pane row 4 maps to index 4; for row 29 it shows rows 25 to 29, so pane row 0
        ' maps to index 25.
        Dim ucl As uctListBox = Host(New uctListBox)
        Dim lstView As ListBox = Find(Of ListBox)(ucl, "ListView")
        Dim lstEntry As ListBox = Find(Of ListBox)(ucl, "ListEntry")
        lstView.SelectedIndex = 0
        Raise(lstView, "DoubleClick", EventArgs.Empty)
        Assert.Equal(Items(lstView).Take(5), Items(lstEntry))
        lstEntry.SelectedIndex = 4
        Raise(lstEntry, "Click", EventArgs.Empty)
        Assert.Equal(4, ucl.SelectedIndex)

        lstView.SelectedIndex = 29
        Raise(lstView, "DoubleClick", EventArgs.Empty)
        Assert.Equal(Items(lstView).Skip(25), Items(lstEntry))
        lstEntry.SelectedIndex = 0
        Raise(lstEntry, "Click", EventArgs.Empty)
        Assert.Equal(25, ucl.SelectedIndex)

        ' An even line count reaches one row further below the chosen row than above it.
        For Each ctl As Control In {CType(ucl, Control), Host(New uctCheckedListBox)}
            ' Both controls use the same child names apart from the chk prefix on the checked
            ' list, so one loop drives both.
            Dim strPrefix As String = If(ctl Is ucl, "", "chk")
            Dim lstList As ListBox = Find(Of ListBox)(ctl, strPrefix & "ListView")
            Dim lstPane As ListBox = Find(Of ListBox)(ctl, strPrefix & "ListEntry")
            ' Casting to Object makes the assignment late-bound, which Option Strict Off allows,
            ' so the same line sets EntryLine on either control type.
            CType(ctl, Object).EntryLine = 4
            ' With four lines around row 29 the pane would run from 28 to 31, past the end, so it
            ' shifts back to rows 26 to 29 and pane row 3 maps to 29; the checked list marks that
            ' row instead of selecting it.
            lstList.SelectedIndex = 29
            Raise(lstList, "DoubleClick", EventArgs.Empty)
            Assert.Equal(Items(lstList).Skip(26), Items(lstPane))
            lstPane.SelectedIndex = 3
            Raise(lstPane, "Click", EventArgs.Empty)
            If ctl Is ucl Then Assert.Equal(29, ucl.SelectedIndex) Else Assert.Equal("■ 30行目", lstList.Items(29))

            ' A table shorter than the pane fills it from its first row, and a click below its rows
            ' changes nothing.
            Dim tbl As New DataTable
            tbl.Columns.Add("Name")
            For Each strName As String In {"a", "b", "c"}
                tbl.Rows.Add(strName)
            Next
            CType(ctl, Object).ValueDataTable = tbl
            ' Three rows are fewer than the four lines, so the pane shows them all whatever the
            ' chosen row; SelectedIndex -1 stands for a click on empty space, which leaves the
            ' pane open, while pane row 2 reaches c.
            lstList.SelectedIndex = 2
            Raise(lstList, "DoubleClick", EventArgs.Empty)
            Assert.Equal(Items(lstList), Items(lstPane))
            lstPane.SelectedIndex = -1
            Raise(lstPane, "Click", EventArgs.Empty)
            Assert.True(lstPane.Visible)
            lstPane.SelectedIndex = 2
            Raise(lstPane, "Click", EventArgs.Empty)
            If ctl Is ucl Then Assert.Equal(2, ucl.SelectedIndex) Else Assert.Equal({"□ a", "□ b", "■ c"}, Items(lstList))
        Next
    End Sub

    <Fact>
    Public Sub BadEntryLineOrProgramNameIsRefusedWithABox()
        ' Each control refuses a blank ProgramName and then EntryLine 0, one box each and in that
        ' order, and both show the same title; every box is answered with OK.
        For Each ctl As Control In {CType(New uctListBox, Control), New uctCheckedListBox}
            Host(ctl)
            Dim objList As Object = ctl
            Dim lstBoxes As List(Of String) = Answer(Sub()
                                                         objList.ProgramName = "  "
                                                         objList.EntryLine = 0
                                                     End Sub, DialogResult.OK, DialogResult.OK)
            Assert.Equal({"チェックドリストボックス|この指定は不正です。" & vbCrLf & "正しいプログラム名を指定して下さい" & vbCrLf & "設定を取り消します。",
                          "チェックドリストボックス|この指定は不正です。" & vbCrLf & "２行以上の値を指定して下さい" & vbCrLf & "設定を取り消します。"}, lstBoxes)
            ' EntryLine 3 is accepted, so the pane opened around row 10 then holds three rows.
            objList.EntryLine = 3
            Dim strPrefix As String = If(TypeOf ctl Is uctListBox, "", "chk")
            Dim lstView As ListBox = Find(Of ListBox)(ctl, strPrefix & "ListView")
            lstView.SelectedIndex = 10
            Raise(lstView, "DoubleClick", EventArgs.Empty)
            Assert.Equal(3, Find(Of ListBox)(ctl, strPrefix & "ListEntry").Items.Count)
        Next
    End Sub

    <Fact>
    Public Sub CheckedListBoxClickTogglesTheRowsMark()
        ' Rows carry a mark, □ for unchecked and ■ for checked; each pass through the pane flips
        ' row 11's mark, so after two passes all 30 flags are False again, and CheckedItem gives
        ' the row text without its mark.
        Dim ucc As uctCheckedListBox = Host(New uctCheckedListBox)
        Dim lstView As ListBox = Find(Of ListBox)(ucc, "chkListView")
        Dim lstEntry As ListBox = Find(Of ListBox)(ucc, "chkListEntry")
        Assert.Equal("□ 2行目", lstView.Items(1))
        For Each strMark As String In {"■", "□"}
            lstView.SelectedIndex = 10
            Raise(lstView, "DoubleClick", EventArgs.Empty)
            Assert.Equal("□ 9行目", lstEntry.Items(0))
            lstEntry.SelectedIndex = 3
            Raise(lstEntry, "Click", EventArgs.Empty)
            Assert.Equal(strMark & " 12行目", lstView.Items(11))
            Assert.Equal(strMark = "■", ucc.CheckedIndex(11))
        Next
        Assert.Equal("12行目", ucc.CheckedItem(11))
        Assert.Equal(30, ucc.CheckedIndex.Count(Function(bln) Not bln))

        ' With the default five lines, row 29 opens the pane on rows 25 to 29, whose first entry
        ' is 26行目.
        lstView.SelectedIndex = 29
        Raise(lstView, "DoubleClick", EventArgs.Empty)
        Assert.Equal("□ 26行目", lstEntry.Items(0))
        Click(ucc, "cmdCancel")
        Assert.False(lstEntry.Visible)
        Assert.True(lstView.Enabled)
    End Sub

    <Fact>
    Public Sub ButtonColoursFollowTheMouse()
        ' LeaveColor is the colour at rest; MouseHover gives HoverColor, MouseDown and MouseUp
        ' give ClickColor, and MouseLeave returns to LeaveColor.
        Dim cmd As cctButton = Host(New cctButton With {.ClickColor = Color.Red, .HoverColor = Color.Green, .LeaveColor = Color.Blue})
        Assert.Equal(Color.Blue, cmd.BackColor)
        Raise(cmd, "MouseHover", EventArgs.Empty)
        Assert.Equal(Color.Green, cmd.BackColor)
        Raise(cmd, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(Color.Red, cmd.BackColor)
        Raise(cmd, "MouseLeave", EventArgs.Empty)
        Assert.Equal(Color.Blue, cmd.BackColor)
        Raise(cmd, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(Color.Red, cmd.BackColor)
    End Sub

    <Fact>
    Public Sub ClickPlaysTheWaveFileAtItsVolumeListBoxesHandItOn()
        ' A click both recolours the button and plays the file; the expected commands, one per
        ' line, stop and close the MySound alias before opening the file under it, then set its
        ' volume and play it.
        Dim cmd As cctButton = Host(New cctButton With {.WaveFileName = "/sounds/ok.wav", .Volume = 500, .ClickColor = Color.Red})
        Dim strCommands As String = StandardError(Sub() cmd.PerformClick())
        Assert.Equal(Color.Red, cmd.BackColor)
        Assert.Equal("winmm: stop MySound" & vbLf & "winmm: close MySound" & vbLf & "winmm: open ""/sounds/ok.wav"" alias MySound" & vbLf &
                     "winmm: setaudio MySound volume to 500" & vbLf & "winmm: play MySound" & vbLf, strCommands)

        ' The list controls pass WaveFile, trimmed, and their colours on to their Cancel button;
        ' it is made visible because PerformClick only clicks a button that can be selected.
        For Each ctl As Control In {CType(New uctListBox, Control), New uctCheckedListBox}
            Dim objList As Object = Host(ctl)
            objList.WaveFile = " /sounds/cancel.wav "
            objList.ClickColor = Color.Red
            objList.LeaveColor = Color.Blue
            Dim cmdCancel As cctButton = Find(Of cctButton)(ctl, "cmdCancel")
            Assert.Equal(Color.Blue, cmdCancel.BackColor)
            cmdCancel.Visible = True
            Assert.Contains("open ""/sounds/cancel.wav"" alias MySound", StandardError(Sub() cmdCancel.PerformClick()))
            Assert.Equal(Color.Red, cmdCancel.BackColor)
        Next
    End Sub

    ''' <summary>
    ''' These calls redirect descriptor 2 itself, so output sent to standard error by any code,
    ''' managed or native, is captured, not only what goes through Console.Error.
    ''' </summary>
    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal oldfd As Integer, ByVal newfd As Integer) As Integer
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    ''' <summary>
    ''' What action writes to the process's standard error, where the winmm stand-in writes.
    ''' </summary>
    Private Shared Function StandardError(ByVal action As Action) As String
        Dim strFile As String = IO.Path.GetTempFileName()
        ' dup keeps a copy of the current standard error for restoring; dup2 then points
        ' descriptor 2 at the temp file, and the file's own descriptor is closed because 2 now
        ' holds it open.
        Dim intSaved As Integer = dup(2)
        Dim intFile As Integer = open(strFile, &H241, &O644)
        dup2(intFile, 2)
        close(intFile)
        Try
            action()
        Finally
            ' Restoring in Finally puts standard error back even when action throws; the saved
            ' copy is closed once dup2 has reused it.
            dup2(intSaved, 2)
            close(intSaved)
        End Try
        ' The file is read only after descriptor 2 points back, so nothing more is written to it.
        Dim strText As String = IO.File.ReadAllText(strFile)
        IO.File.Delete(strFile)
        Return strText
    End Function

End Class
