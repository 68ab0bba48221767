Imports Microsoft.Win32
Imports ZenvaVex

''' <summary>
''' Notifying by popup and by mail, and the sender's registration that they send with.
''' </summary>
Public Class MailTests
    Implements IDisposable

    Private m_objRegistry As New edtRegistryD
    Private m_frm As frmCarelessMessenger
    Private m_objServer As New SmtpServer

    Public Sub New()
        ' Deleting the tree under the title before and after each test stops senders, receivers
        ' and the Message flag from carrying over; False means a missing key is not an error.
        Registry.CurrentUser.DeleteSubKeyTree(Title, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_frm.Dispose()
        m_objServer.Dispose()
        Registry.CurrentUser.DeleteSubKeyTree(Title, False)
    End Sub

    ''' <summary>
    ''' The returned action fills the details box that frmMailInfo shows, pointing it at the local
    ''' test server, and presses the named button: cmdOK stores the details and cmdCancel stores
    ''' none.
    ''' </summary>
    Private Function FillMailInfo(ByVal strButton As String, ByVal strAccount As String) As Action(Of Form)
        Return Sub(frm)
                   Find(Of TextBox)(frm, "txtSmtpServer").Text = "127.0.0.1"
                   Find(Of TextBox)(frm, "txtSmtpPort").Text = CStr(m_objServer.Port)
                   Find(Of TextBox)(frm, "txtAccount").Text = strAccount
                   Find(Of TextBox)(frm, "txtPassword").Text = "secret"
                   Find(Of Button)(frm, strButton).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' The first box after the menu click takes the address, so it goes in front of the answers for
    ''' the boxes that follow.
    ''' </summary>
    Private Function RegisterSender(ByVal strAddress As String, ByVal ParamArray answers() As Object) As List(Of String)
        Return Answer(Sub() Menu(m_frm, "送信元メールアドレスSToolStripMenuItem").PerformClick(),
                      {CObj(strAddress)}.Concat(answers).ToArray())
    End Function

    ''' <summary>
    ''' Registers the sender me@example.com with the test server's details (no login) and the
    ''' receiver you@example.com through the menus, then arms a zero delay with a message.
    ''' Returns the alarm time that the title shows.
    ''' </summary>
    Private Function ArmMail() As String
        m_frm = OpenMessenger()
        ' Yes answers the box after the address, then the details box gets a blank account, so
        ' SystemMailer sends without a login.
        RegisterSender("me@example.com", DialogResult.Yes, FillMailInfo("cmdOK", ""))
        Answer(Sub() Menu(m_frm, "送信先メールアドレスRToolStripMenuItem").PerformClick(), "you@example.com")
        Find(Of TextBox)(m_frm, "TextBox1").Text = "会議の時間です"
        Find(Of Button)(m_frm, "Button1").PerformClick()
        ' The eight characters from index 5 of the title are the alarm time, which the mail body
        ' and the popup must repeat.
        Return m_frm.Text.Substring(5, 8)
    End Function

    Private Sub AssertMailed(ByVal strAlarm As String)
        ' The server logs END MESSAGE once the whole mail is in; ten seconds covers the zero delay
        ' and the send.
        Assert.True(WaitFor(Function() m_objServer.Output.Contains("END MESSAGE"), 10))
        Dim strReceived As String = m_objServer.Received
        Assert.Contains("From: ""システムメーラー"" <me@example.com>", strReceived)
        Assert.Contains("To: you@example.com", strReceived)
        Assert.Contains("Subject: うっかり八兵衛", strReceived)
        Assert.Contains("指定時刻　" & strAlarm & vbCrLf & vbCrLf & "会議の時間です", strReceived)
    End Sub

    <Fact>
    Public Sub MailModeSendsTheMessageToTheReceiverAndCloses()
        Dim strAlarm As String = ArmMail()
        ' No box opens on success: the program mails and closes itself.
        Assert.Empty(Answer(Sub() WaitFor(Function() m_frm.IsDisposed, 10)))
        Assert.True(m_frm.IsDisposed)
        AssertMailed(strAlarm)
    End Sub

    <Fact>
    Public Sub MailThatCannotBeSentShowsTheFailureBox()
        ' Disposing the server first leaves nothing listening on its port, so the send fails, the
        ' failure box appears and the form stays open.
        m_objServer.Dispose()
        ArmMail()
        Dim lstBoxes As List(Of String) = Answer(Sub() WaitFor(Function() Seen.Count > 0, 10), DialogResult.OK)
        Assert.Equal({"うっかり八兵衛|メール送信に失敗しました。"}, lstBoxes)
        Assert.False(m_frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub PopupClickedClosesTheProgramWithoutMail()
        ' With Message set, the notice is a popup; OK on it closes the program without mailing, so
        ' the server never sees a message body.
        m_objRegistry.gfnc_blnSetRegistry(Title, "Message", "True")
        Dim strAlarm As String = ArmMail()
        Dim lstBoxes As List(Of String) = Answer(Sub() WaitFor(Function() m_frm.IsDisposed, 10), DialogResult.OK)
        Assert.Equal({"うっかり八兵衛|指定時刻　" & strAlarm & vbCrLf & vbCrLf & "会議の時間です"}, lstBoxes)
        Assert.True(m_frm.IsDisposed)
        Assert.DoesNotContain("MESSAGE FOLLOWS", m_objServer.Output)
    End Sub

    <Fact>
    Public Sub PopupTimedOutMailsTheMessageAndCloses()
        m_objRegistry.gfnc_blnSetRegistry(Title, "Message", "True")
        m_objRegistry.gfnc_blnSetRegistry(Title, "WaitSecond", "1")
        Dim strAlarm As String = ArmMail()
        ' Should the popup not time out by itself, OK closes it after 5 seconds and nothing is mailed.
        Dim lstBoxes As List(Of String) = Answer(Sub() WaitFor(Function() m_frm.IsDisposed, 10), New Action(Of Form)(
            Sub(frm)
                Dim tmrLate As New Timer With {.Interval = 5000}
                AddHandler tmrLate.Tick, Sub()
                                             tmrLate.Stop()
                                             If frm.Visible Then frm.DialogResult = DialogResult.OK
                                         End Sub
                tmrLate.Start()
            End Sub))
        ' Only the popup opened, and the mail went out after it timed out.
        Assert.Single(lstBoxes)
        Assert.True(m_frm.IsDisposed)
        AssertMailed(strAlarm)
    End Sub

    <Fact>
    Public Sub SenderAndItsDetailsAreRegistered()
        m_frm = OpenMessenger()
        Dim strSubKey As String = Title & "\me@example.com"
        ' The address is stored as SendMailAddress under the title, and its details under a subkey
        ' named for the address.
        RegisterSender("me@example.com", DialogResult.Yes, FillMailInfo("cmdOK", "me"))
        Assert.Equal("me@example.com", m_objRegistry.gfnc_strRegistry(Title, "SendMailAddress"))
        Assert.Equal("127.0.0.1", m_objRegistry.gfnc_strRegistry(strSubKey, "SmtpServer"))
        Assert.Equal(m_objServer.Port, m_objRegistry.gfnc_intRegistry(strSubKey, "SmtpPort"))
        Assert.Equal("me", m_objRegistry.gfnc_strRegistry(strSubKey, "Account"))
        Assert.Equal("secret", m_objRegistry.gfnc_strRegistry(strSubKey, "Password"))
    End Sub

    <Fact>
    Public Sub NoCancelAndAnAddressWithoutAtStoreNoDetails()
        m_frm = OpenMessenger()
        ' No at the registration prompt brings the cancellation notice as the third box; Cancel in
        ' the details box stores nothing, so the title has no subkeys.
        Dim lstBoxes As List(Of String) = RegisterSender("other@example.com", DialogResult.No, DialogResult.OK)
        Assert.Equal("うっかり八兵衛|送信元メールアドレスの登録を中止します。", lstBoxes(2))
        RegisterSender("third@example.com", DialogResult.Yes, FillMailInfo("cmdCancel", "me"))
        Assert.Null(m_objRegistry.gfnc_strRegistryKeys(Title).FirstOrDefault())

        Assert.Single(RegisterSender("example.com"))
        Assert.Equal("third@example.com", m_objRegistry.gfnc_strRegistry(Title, "SendMailAddress"))
    End Sub

End Class
