Imports Microsoft.Win32
Imports ZenvaVex

''' <summary>
''' What frmCarelessMessenger does, driven through its controls and menus.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' Registry accessor the tests use both to seed settings under Title before a form opens and to
    ''' read back what the menus stored.
    ''' </summary>
    Private m_objRegistry As New edtRegistryD
    ''' <summary>
    ''' The form under test; each test that opens one assigns it here so Dispose can release it.
    ''' </summary>
    Private m_frm As frmCarelessMessenger

    Public Sub New()
        ' xUnit builds a new instance per test, so wiping the Title tree here makes every form
        ' start from its defaults; False keeps a missing key from throwing.
        Registry.CurrentUser.DeleteSubKeyTree(Title, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is released first, and only then are the settings it or the test left wiped, so
        ' the next test starts clean.
        If m_frm IsNot Nothing Then m_frm.Dispose()
        Registry.CurrentUser.DeleteSubKeyTree(Title, False)
    End Sub

    Private Function Setting(ByVal strKey As String) As String
        Return m_objRegistry.gfnc_strRegistry(Title, strKey)
    End Function

    ''' <summary>
    ''' The time picker, looked up by its control name.
    ''' </summary>
    Private Function Picker() As ZenvaVex.UserControl.uctTimeS
        Return Find(Of ZenvaVex.UserControl.uctTimeS)(m_frm, "UctTimeS1")
    End Function

    ''' <summary>
    ''' As the tests use them, radios 1 and 2 are clock time and delay, and 3 and 4 are message and
    ''' mail.
    ''' </summary>
    Private Function Radio(ByVal intNumber As Integer) As RadioButton
        Return Find(Of RadioButton)(m_frm, "RadioButton" & intNumber)
    End Function

    ''' <summary>
    ''' The seconds that メッセージ表示秒数's input box offers, confirmed unchanged.
    ''' </summary>
    Private Function SecondsShown() As String
        Dim strShown As String = Nothing
        Answer(Sub() Menu(m_frm, "メッセージ表示秒数SToolStripMenuItem1").PerformClick(),
               New Action(Of Form)(Sub(frm)
                                       ' The input dialog's first TextBox holds the current
                                       ' seconds, and answering OK with it untouched keeps the
                                       ' stored value as it was.
                                       strShown = frm.Controls.OfType(Of TextBox).First().Text
                                       frm.DialogResult = DialogResult.OK
                                   End Sub))
        Return strShown
    End Function

    Private Function Arm(ByVal strMessage As String) As List(Of String)
        Find(Of TextBox)(m_frm, "TextBox1").Text = strMessage
        ' Any box that arming raises is answered OK, and those boxes come back as caption|text, so
        ' an empty list means the alarm was accepted.
        Return Answer(Sub() Find(Of Button)(m_frm, "Button1").PerformClick(), DialogResult.OK)
    End Function

    <Fact>
    Public Sub StartOpensTheMainFormWithTheRegisteredSettings()
        ' The application object is built with its non-public constructor, and its protected
        ' OnCreateMainForm makes the startup form without running a message loop; MainForm then
        ' hands that form back.
        Dim objApplication As Object = Activator.CreateInstance(GetType(frmCarelessMessenger).Assembly.GetType("ZenvaVex.My.MyApplication"), True)
        Dim typBase As Type = GetType(ApplicationServices.WindowsFormsApplicationBase)
        typBase.GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(objApplication, Nothing)
        m_frm = DirectCast(typBase.GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(objApplication), frmCarelessMessenger)
        m_frm.Show()
        ' With the key wiped, the defaults are the built-in title, delay mode (radio 2) and mail
        ' (radio 4).
        Assert.Equal("うっかり八兵衛", m_frm.Text)
        Assert.True(Radio(2).Checked)
        Assert.True(Radio(4).Checked)
        m_frm.Dispose()

        ' The seeded values are read when the form loads; a non-numeric WaitSecond makes the input
        ' box offer 60 instead.
        m_objRegistry.gfnc_blnSetRegistry(Title, "Title", "テスト")
        m_objRegistry.gfnc_blnSetRegistry(Title, "Time", "True")
        m_objRegistry.gfnc_blnSetRegistry(Title, "Message", "True")
        m_objRegistry.gfnc_blnSetRegistry(Title, "WaitSecond", "abc")
        m_frm = OpenMessenger()
        Assert.Equal("テスト", m_frm.Text)
        Assert.True(Radio(1).Checked)
        Assert.True(Radio(3).Checked)
        Assert.Equal("60", SecondsShown())
    End Sub

    <Fact>
    Public Sub ArmAtAClockTimeShowsItAndMinimises()
        m_objRegistry.gfnc_blnSetRegistry(Title, "Time", "True")
        m_frm = OpenMessenger()
        Dim lstBoxes As List(Of String) = Arm("")
        ' An empty message gives one error box, and the form stays Normal.
        Assert.Equal({"うっかり八兵衛|メッセージが登録されていません" & vbCrLf & "正しく入力してください"}, lstBoxes)
        Assert.Equal(FormWindowState.Normal, m_frm.WindowState)

        Picker.Value = #7:45:00 AM#
        Assert.Empty(Arm("起きる"))
        Assert.Equal("設定時刻：07:45 うっかり八兵衛", m_frm.Text)
        ' With a message set, the title gains the clock time as HH:mm and the form minimises
        ' shortly after.
        Assert.True(WaitFor(Function() m_frm.WindowState = FormWindowState.Minimized, 5))
    End Sub

    <Fact>
    Public Sub ClockTimeEqualOrEarlierThanNowIsTomorrowLaterIsToday()
        m_objRegistry.gfnc_blnSetRegistry(Title, "Time", "True")
        m_frm = OpenMessenger()
        ' Now is truncated to the whole minute, so 14:37:52 becomes 14:37:00. That minute is
        ' already past, so arming gives tomorrow 14:37, while 14:38 stays today.
        Dim datMinute As Date = Today.AddHours(Now.Hour).AddMinutes(Now.Minute)
        Picker.Value = datMinute
        Arm("同じ分")
        Assert.Equal(datMinute.AddDays(1), AlarmTime())
        Picker.Value = datMinute.AddMinutes(1)
        Arm("次の分")
        Assert.Equal(datMinute.AddMinutes(1), AlarmTime())
    End Sub

    Private Function AlarmTime() As Date
        ' The alarm date is read from the private field by reflection, because the title shows
        ' only the time of day.
        Return CDate(GetType(frmCarelessMessenger).GetField("m_datAlertTime", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(m_frm))
    End Function

    <Fact>
    Public Sub ArmAfterADelayAddsThePickersHoursAndMinutes()
        m_frm = OpenMessenger()
        ' The picker's 1:30 means a 90-minute delay from arming; for example, arming at 10:00:00
        ' shows 11:30:00. Now can tick between the two readings, so either bound is accepted.
        Picker.Value = #1:30:00 AM#
        Dim datBefore As Date = Now
        Arm("休憩おわり")
        Dim datAfter As Date = Now
        Assert.Contains(m_frm.Text, {"設定時刻：" & Format(datBefore.AddMinutes(90), "HH:mm:ss") & " うっかり八兵衛",
                                     "設定時刻：" & Format(datAfter.AddMinutes(90), "HH:mm:ss") & " うっかり八兵衛"})
        Assert.True(WaitFor(Function() m_frm.WindowState = FormWindowState.Minimized, 5))
    End Sub

    <Fact>
    Public Sub MessageModeWithZeroSecondsShowsAPlainBoxAndStaysOpen()
        m_objRegistry.gfnc_blnSetRegistry(Title, "Message", "True")
        m_objRegistry.gfnc_blnSetRegistry(Title, "WaitSecond", "0")
        m_frm = OpenMessenger()
        Arm("お茶")
        ' The title starts with 設定時刻：, which is five characters, followed by HH:mm:ss, so
        ' Substring(5, 8) lifts the alarm time.
        Dim strAlarm As String = m_frm.Text.Substring(5, 8)
        ' The waiting runs inside Answer, so the box the alarm raises when it fires is captured
        ' and answered OK.
        Dim lstBoxes As List(Of String) = Answer(Sub() WaitFor(Function() Seen.Count > 0, 10), DialogResult.OK)
        Assert.Equal({"うっかり八兵衛|指定時刻　" & strAlarm & vbCrLf & vbCrLf & "お茶"}, lstBoxes)
        ' With zero seconds the box carries only the time and message, and the form is still
        ' visible afterwards.
        Assert.True(m_frm.Visible)
    End Sub

    <Fact>
    Public Sub FileQuitClosesTheProgram()
        m_frm = OpenMessenger()
        Menu(m_frm, "終了QToolStripMenuItem").PerformClick()
        ' Quit disposes the form rather than merely hiding it.
        Assert.True(m_frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub TitleIsRegisteredAndShownABlankOneIsRefused()
        m_frm = OpenMessenger()
        Answer(Sub() Menu(m_frm, "プログラムタイトルTToolStripMenuItem").PerformClick(), "買い物")
        Assert.Equal("買い物", Setting("Title"))
        Assert.Equal("買い物", m_frm.Text)

        ' A single space is refused. The error is the second box captured, it is captioned with
        ' the current title, and the stored title stays unchanged.
        Dim lstBoxes As List(Of String) = Answer(Sub() Menu(m_frm, "プログラムタイトルTToolStripMenuItem").PerformClick(), " ", DialogResult.OK)
        Assert.Equal("買い物|登録されたタイトルが不正です。" & vbCrLf & "処理を中止します。", lstBoxes(1))
        Assert.Equal("買い物", Setting("Title"))
    End Sub

    <Fact>
    Public Sub StartConditionIsRegisteredAndTheRadiosAndPickerFollow()
        m_frm = OpenMessenger()
        ' Clock mode stores True, checks radio 1 and sets the picker to the current minute; delay
        ' mode stores False, checks radio 2 and zeroes the picker.
        Menu(m_frm, "指定時刻TToolStripMenuItem").PerformClick()
        Assert.Equal("True", Setting("Time"))
        Assert.True(Radio(1).Checked)
        Assert.Equal(Format(Now, "HH:mm"), Format(Picker.Value, "HH:mm"))

        Menu(m_frm, "経過時間PToolStripMenuItem").PerformClick()
        Assert.Equal("False", Setting("Time"))
        Assert.True(Radio(2).Checked)
        Assert.Equal("00:00", Format(Picker.Value, "HH:mm"))
    End Sub

    <Fact>
    Public Sub NotificationIsRegisteredAndTheRadiosFollow()
        m_frm = OpenMessenger()
        ' Message mode stores True and checks radio 3, and mail stores False and checks radio 4.
        Menu(m_frm, "メッセージMToolStripMenuItem1").PerformClick()
        Assert.Equal("True", Setting("Message"))
        Assert.True(Radio(3).Checked)

        Menu(m_frm, "メールSToolStripMenuItem").PerformClick()
        Assert.Equal("False", Setting("Message"))
        Assert.True(Radio(4).Checked)
    End Sub

    <Fact>
    Public Sub SecondsAreRegisteredANonNumericEntryGivesTheErrorBoxAnd60()
        m_frm = OpenMessenger()
        Dim itmSeconds As ToolStripMenuItem = Menu(m_frm, "メッセージ表示秒数SToolStripMenuItem1")
        Answer(Sub() itmSeconds.PerformClick(), "5")
        Assert.Equal("5", Setting("WaitSecond"))

        ' Non-numeric seconds give an error box, captured second and captioned with the default
        ' title, and 60 is offered from then on.
        Dim lstBoxes As List(Of String) = Answer(Sub() itmSeconds.PerformClick(), "abc", DialogResult.OK)
        Assert.Equal("うっかり八兵衛|登録された秒数が不正です。" & vbCrLf & "デフォルト値（60秒）をセットします。", lstBoxes(1))
        Assert.Equal("60", SecondsShown())
    End Sub

    <Fact>
    Public Sub ReceiverAddressIsRegistered()
        m_frm = OpenMessenger()
        Answer(Sub() Menu(m_frm, "送信先メールアドレスRToolStripMenuItem").PerformClick(), "you@example.com")
        Assert.Equal("you@example.com", Setting("ReceiveMailAddress"))
    End Sub

    <Fact>
    Public Sub ClockRadioPutsNowOnThePickerDelayRadioPutsZero()
        m_frm = OpenMessenger()
        ' Checking the radios directly, without the menus, moves the picker in the same way.
        Radio(1).Checked = True
        Assert.Equal(Format(Now, "HH:mm"), Format(Picker.Value, "HH:mm"))
        Radio(2).Checked = True
        Assert.Equal("00:00", Format(Picker.Value, "HH:mm"))
    End Sub

End Class
