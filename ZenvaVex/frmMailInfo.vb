''' <summary>
''' Registers the SMTP details of one sender address under the application title, where
''' SystemMailer reads them. OK stores them; Cancel stores nothing.
''' </summary>
Public Class frmMailInfo

    Private m_strMailAddress As String
    Private m_objRegistry As New edtRegistryD

    Public Sub New(ByVal strMailAddress As String)
        InitializeComponent()
        m_strMailAddress = strMailAddress
        Me.Text = strMailAddress
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim strSubKey As String = My.Application.Info.Title & "\" & m_strMailAddress

        m_objRegistry.gfnc_blnSetRegistry(strSubKey, "SmtpServer", txtSmtpServer.Text.Trim, False)
        ' A port that isn't a number is stored as 0, which SystemMailer fails to send through.
        m_objRegistry.gfnc_blnSetRegistry(strSubKey, "SmtpPort", CInt(Val(txtSmtpPort.Text)), False)
        m_objRegistry.gfnc_blnSetRegistry(strSubKey, "Account", txtAccount.Text.Trim, False)
        m_objRegistry.gfnc_blnSetRegistry(strSubKey, "Password", txtPassword.Text, False)
    End Sub

End Class
