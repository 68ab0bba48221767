' Stand-in for Windows Script Host's "Wscript.Shell" object, which this machine does not have; it is
' compiled into the program so that CreateObject("Wscript.Shell") finds it. Only Popup, the member
' the program calls, is here.
<System.Runtime.InteropServices.ProgId("Wscript.Shell")> _
Public Class WshShell

    ''' <summary>
    ''' Shows strText under strTitle with an OK button. Returns 1 when OK is clicked, or -1 when
    ''' intSecondsToWait seconds pass first (0 waits for the click). intType is not used.
    ''' </summary>
    Public Function Popup(ByVal strText As String, ByVal intSecondsToWait As Integer, ByVal strTitle As String, ByVal intType As Integer) As Integer
        Using frmPopup As New Form, lblText As New Label, cmdOK As New Button, tmrWait As New Windows.Forms.Timer
            lblText.Text = strText
            lblText.AutoSize = True
            lblText.Location = New Point(12, 12)
            cmdOK.Text = "OK"
            cmdOK.DialogResult = DialogResult.OK
            cmdOK.Location = New Point(12, lblText.Bottom + 12)
            frmPopup.Text = strTitle
            frmPopup.Controls.AddRange(New Control() {lblText, cmdOK})
            frmPopup.AcceptButton = cmdOK
            frmPopup.AutoSize = True
            frmPopup.AutoSizeMode = AutoSizeMode.GrowAndShrink
            frmPopup.FormBorderStyle = FormBorderStyle.FixedDialog
            frmPopup.StartPosition = FormStartPosition.CenterScreen
            AddHandler tmrWait.Tick, Sub() frmPopup.Close()
            If intSecondsToWait > 0 Then
                tmrWait.Interval = intSecondsToWait * 1000
                tmrWait.Start()
            End If
            If frmPopup.ShowDialog() = DialogResult.OK Then Return 1
        End Using
        Return -1
    End Function

End Class
