''' <summary>
''' Reminder form: the user enters a message and either a clock time or a delay, the form minimises,
''' and when that moment arrives it either shows the message or mails it. Button1_Click turns the
''' chosen time into a fixed-width digit string in m_strAlertTime, and Timer1_Tick compares the
''' current time, formatted the same way, against it. Settings are read from and written to the
''' registry under the application title. These are the title, the mode choices, the popup seconds
''' and the mail addresses. The menu handlers store a setting and then call msub_setInit so the
''' radio buttons follow it.
''' </summary>
Public Class frmCarelessMessenger

    Private m_strTitle As String
    Private m_datAlertTime As Date
    ''' <summary>
    ''' Alert moment as a digit string in m_strFormatString. Because both strings share one
    ''' fixed-width format, comparing them as text gives chronological order.
    ''' </summary>
    Private m_strAlertTime As String
    ''' <summary>
    ''' Last formatted time the timer evaluated, so each minute (clock mode) or second (delay mode)
    ''' is checked only once.
    ''' </summary>
    Private m_strCheckTime As String
    ''' <summary>
    ''' Minute precision for clock mode, second precision for delay mode; the Tick handler compares
    ''' strings in this format.
    ''' </summary>
    Private m_strFormatString As String
    Private m_strViewFormatString As String
    Private m_objRegistry As New edtRegistryD
    ''' <summary>
    ''' Set once the alert has fired so later ticks do nothing; Button1_Click clears it for a new
    ''' alert.
    ''' </summary>
    Private m_blnChecked As Boolean
    ''' <summary>
    ''' Seconds the timed popup stays open; 0 means a plain MsgBox that waits for the user.
    ''' </summary>
    Private m_intWaitSecond As Integer

    Private Sub frmCarelessMessenger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strSecond As String

        ' The title is loaded first because the caption set below uses it.
        Call msub_setTitle()

        strSecond = m_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "WaitSecond", False)
        ' A missing, blank or non-numeric stored value falls back to 60 seconds.
        If strSecond Is Nothing OrElse strSecond.Trim.Length = 0 OrElse Not IsNumeric(strSecond) Then
            m_intWaitSecond = 60
        Else
            m_intWaitSecond = CInt(strSecond)
        End If

        Me.Text = m_strTitle

        Call msub_setInit()
    End Sub

    Private Sub msub_setInit()

        Dim strTime As String
        Dim strMessage As String

        strTime = m_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "Time", False)
        ' The registry value "True" selects clock-time mode and anything else selects delay mode.
        ' Setting Checked also fires both CheckedChanged handlers, so the explicit Value
        ' assignment afterwards fixes the final picker value.
        If strTime = "True" Then
            RadioButton1.Checked = True
            UctTimeS1.Value = Now
        Else
            RadioButton2.Checked = True
            UctTimeS1.Value = Nothing
        End If

        strMessage = m_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "Message", False)
        ' The value "True" selects the on-screen message, and any other value selects mail.
        If strMessage = "True" Then
            RadioButton3.Checked = True
        Else
            RadioButton4.Checked = True
        End If
    End Sub

    Private Sub msub_setTitle()

        m_strTitle = m_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "Title", False)
        If m_strTitle Is Nothing OrElse m_strTitle.Trim.Length = 0 Then
            m_strTitle = "うっかり八兵衛"
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim strMsg As String

        ' A blank message is refused before any alert state changes.
        If TextBox1.Text.Trim.Length = 0 Then
            strMsg = ""
            strMsg = "メッセージが登録されていません" & vbCrLf & _
                     "正しく入力してください"
            MsgBox(strMsg, MsgBoxStyle.Exclamation, m_strTitle)
            Exit Sub
        End If

        m_blnChecked = False

        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

        m_datAlertTime = Now
        If RadioButton1.Checked Then
            m_strFormatString = "yyyyMMddHHmm"
            m_strViewFormatString = "HH:mm"

            ' Zero-padded "HH:mm" strings compare correctly as text. At 10:00 a target of 09:30 is
            ' not later, so the alert moves to 09:30:00 tomorrow. An equal time also rolls to the
            ' next day.
            If Format(Now(), "HH:mm") < Format(UctTimeS1.Value, "HH:mm") Then
                m_datAlertTime = CDate(Format(Now(), "yyyy/MM/dd") & " " & _
                                 Format(UctTimeS1.Value, "HH:mm") & ":00")
            Else
                m_datAlertTime = CDate(Format(DateAdd(DateInterval.Day, 1, Now()), "yyyy/MM/dd") & " " & _
                                 Format(UctTimeS1.Value, "HH:mm") & ":00")
            End If
        Else
            m_strFormatString = "yyyyMMddHHmmss"
            m_strViewFormatString = "HH:mm:ss"

            ' Delay mode adds the picker's hours and minutes to now. At 10:00:15 a value of 01:30
            ' gives 11:30:15, kept to the second.
            m_datAlertTime = DateAdd(DateInterval.Hour, Hour(UctTimeS1.Value), m_datAlertTime)
            m_datAlertTime = DateAdd(DateInterval.Minute, Minute(UctTimeS1.Value), m_datAlertTime)

        End If
        Me.Text = "設定時刻：" & Format(m_datAlertTime, m_strViewFormatString) & " " & m_strTitle

        m_strAlertTime = Format(m_datAlertTime, m_strFormatString)

        ' Enabling the timer starts the comparison loop; nothing fires until then.
        Timer1.Enabled = True

    End Sub

    Private Sub 終了QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了QToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The check runs only when the alert has not fired and the formatted time has moved on
        ' since the last tick.
        If m_blnChecked = False And m_strCheckTime <> Format(Now(), m_strFormatString) Then
            m_strCheckTime = Format(Now(), m_strFormatString)

            ' The comparison uses <= rather than equality, so a tick that arrives late still fires
            ' the alert.
            If m_strAlertTime <= m_strCheckTime Then
                m_blnChecked = True

                If RadioButton3.Checked Then
                    Me.WindowState = Windows.Forms.FormWindowState.Normal
                    Me.Activate()
                    ' The timer is stopped before the blocking dialog; in mail mode it keeps
                    ' running but m_blnChecked makes its ticks do nothing.
                    Timer1.Enabled = False
                    If m_intWaitSecond = 0 Then
                        MsgBox("指定時刻　" & Format(m_datAlertTime, m_strViewFormatString) & vbCrLf & vbCrLf & _
                                TextBox1.Text.Trim, MsgBoxStyle.Information, m_strTitle)
                    Else
                        ' If the user dismisses the timed popup the form closes. If the popup
                        ' times out unanswered, the message is mailed instead.
                        If mfnc_blnFadeOutMessage("指定時刻　" & Format(m_datAlertTime, m_strViewFormatString) & vbCrLf & vbCrLf & _
                                TextBox1.Text.Trim, MsgBoxStyle.Information, m_strTitle, m_intWaitSecond) Then
                            Me.Close()
                        Else
                            If mfnc_blnSendMail() Then
                                Me.Close()
                            Else
                                MsgBox("メール送信に失敗しました。", MsgBoxStyle.Critical, m_strTitle)
                            End If
                        End If
                    End If
                Else
                    If mfnc_blnSendMail() Then
                        Me.Close()
                    Else
                        MsgBox("メール送信に失敗しました。", MsgBoxStyle.Critical, m_strTitle)
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub 送信元メールアドレスSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 送信元メールアドレスSToolStripMenuItem.Click

        Dim strMsg, strMailAddress As String
        strMsg = ""
        strMailAddress = ""

        strMsg = "メール送信元アドレスを登録してください"
        strMailAddress = InputBox(strMsg, m_strTitle)
        ' The address needs at least one "@". It is stored before the details question, so
        ' answering No still keeps it.
        If strMailAddress.Trim.Length > 0 AndAlso InStr(strMailAddress, "@") > 0 Then
            m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "SendMailAddress", strMailAddress, False)

            strMsg = "メールアドレスの詳細情報登録を行います。" & vbCrLf
            strMsg &= "詳細情報を登録してください"
            If MsgBox(strMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, m_strTitle) = MsgBoxResult.Yes Then
                Dim objMailInfo As New frmMailInfo(strMailAddress)
                objMailInfo.ShowDialog(Me)
            Else
                strMsg = "送信元メールアドレスの登録を中止します。"
                MsgBox(strMsg, MsgBoxStyle.Exclamation, m_strTitle)
            End If
        End If
    End Sub

    Private Sub 送信先メールアドレスRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 送信先メールアドレスRToolStripMenuItem.Click

        Dim strMsg, strMailAddress As String
        strMsg = ""
        strMailAddress = ""

        strMsg = "メール送信先アドレスを登録してください"
        strMailAddress = InputBox(strMsg, m_strTitle)
        ' The entered text is stored as given, with no check.
        m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "ReceiveMailAddress", strMailAddress, False)

    End Sub

    ''' <summary>
    ''' Returns True only if the mailer reports success. Any exception leaves the default False, and
    ''' both callers then show the failure message. Both addresses are reread from the registry on
    ''' every send.
    ''' </summary>
    Private Function mfnc_blnSendMail() As Boolean

        Dim objMailer As SystemMailer
        mfnc_blnSendMail = False

        Try
            objMailer = New SystemMailer(m_objRegistry.gfnc_strRegistry(My.Application.Info.Title, "SendMailAddress", False), "システムメーラー")

            mfnc_blnSendMail = objMailer.gfnc_blnSendMail(m_objRegistry.gfnc_strRegistry( _
                                            My.Application.Info.Title, "ReceiveMailAddress", False), _
                                            m_strTitle, _
                                            "指定時刻　" & Format(m_datAlertTime, m_strViewFormatString) & vbCrLf & vbCrLf & _
                                            TextBox1.Text.Trim, "")
        Catch ex As Exception
        End Try
    End Function

    Private Sub プログラムタイトルTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles プログラムタイトルTToolStripMenuItem.Click
        Dim strMsg, strTitle As String
        strMsg = ""
        strTitle = ""

        strMsg = "プログラムのタイトルを登録してください"
        strTitle = InputBox(strMsg, m_strTitle)
        ' A blank or cancelled entry leaves the current title unchanged.
        If strTitle Is Nothing OrElse strTitle.Trim.Length = 0 Then
            strMsg = "登録されたタイトルが不正です。" & vbCrLf & _
                     "処理を中止します。"
            MsgBox(strMsg, MsgBoxStyle.Critical, m_strTitle)
        Else
            m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "Title", strTitle, False)
            ' The field and the caption are updated along with the registry so later dialogs use
            ' the new title at once.
            m_strTitle = strTitle
            Me.Text = m_strTitle
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' These handlers run on both check and uncheck, since they do not test Checked.
        UctTimeS1.Value = Now
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        UctTimeS1.Value = Nothing
    End Sub

    Private Function mfnc_blnFadeOutMessage(ByVal Prompt As Object, ByVal objMsgBoxStyle As MsgBoxStyle, ByVal Title As Object, ByVal ViewSecond As Integer) As Boolean

        Dim lngRet As Long
        Dim WshShell As Object

        mfnc_blnFadeOutMessage = False
        WshShell = CreateObject("Wscript.Shell")
        ' The Windows Script Host Popup returns -1 when it closes itself after ViewSecond seconds.
        ' Any other value means the user pressed a button, which is reported as True.
        lngRet = WshShell.Popup(Prompt, ViewSecond, Title, objMsgBoxStyle)
        WshShell = Nothing

        If lngRet <> -1 Then
            mfnc_blnFadeOutMessage = True
        End If

    End Function

    Private Sub メッセージ表示秒数SToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メッセージ表示秒数SToolStripMenuItem1.Click

        Dim strMsg, strSecond As String
        strMsg = ""
        strSecond = ""

        strMsg = "メッセージボックスを表示する秒数を登録してください" & vbCrLf & _
                 "0 秒を指定するとメッセージボックスを表示し続けます。"
        ' The current value is offered as the default answer.
        strSecond = InputBox(strMsg, m_strTitle, CStr(m_intWaitSecond))
        If strSecond Is Nothing OrElse strSecond.Trim.Length = 0 OrElse Not IsNumeric(strSecond) Then
            strMsg = "登録された秒数が不正です。" & vbCrLf & _
                     "デフォルト値（60秒）をセットします。"
            MsgBox(strMsg, MsgBoxStyle.Critical, m_strTitle)
            m_intWaitSecond = 60
        Else
            m_intWaitSecond = CInt(strSecond)
        End If

        ' The raw input is stored even when it was rejected. On the next start Load falls back to
        ' 60 again for non-numeric text.
        m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "WaitSecond", strSecond, False)
    End Sub


    Private Sub 指定時刻TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 指定時刻TToolStripMenuItem.Click
        m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "Time", "True", False)
        ' Each mode menu writes its setting and then reuses msub_setInit so the radio buttons
        ' match what is stored.
        Call msub_setInit()
    End Sub

    Private Sub 経過時間PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 経過時間PToolStripMenuItem.Click
        m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "Time", "False", False)
        Call msub_setInit()
    End Sub

    Private Sub メッセージMToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メッセージMToolStripMenuItem1.Click
        m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "Message", "True", False)
        Call msub_setInit()
    End Sub

    Private Sub メールSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メールSToolStripMenuItem.Click
        m_objRegistry.gfnc_blnSetRegistry(My.Application.Info.Title, "Message", "False", False)
        Call msub_setInit()
    End Sub

End Class
