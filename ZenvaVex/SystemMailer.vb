Imports System.Net.Mail

''' <summary>
''' Sends mail over SMTP from one sender address, through the server that frmMailInfo registered for
''' that address under the application title.
''' </summary>
Public Class SystemMailer

    Private m_objFrom As MailAddress
    Private m_objRegistry As New edtRegistryD

    Public Sub New(ByVal strMailAddress As String, ByVal strDisplayName As String)
        m_objFrom = New MailAddress(strMailAddress, strDisplayName)
    End Sub

    ''' <summary>
    ''' Returns True once the server has taken the mail; a failure throws. strAttachFile names a
    ''' file to attach, and an empty name attaches none. A blank account sends without a login.
    ''' </summary>
    Public Function gfnc_blnSendMail(ByVal strToAddress As String, ByVal strSubject As String, ByVal strBody As String, ByVal strAttachFile As String) As Boolean
        Dim strSubKey As String = My.Application.Info.Title & "\" & m_objFrom.Address
        Dim strAccount As String = m_objRegistry.gfnc_strRegistry(strSubKey, "Account")

        Using objMessage As New MailMessage(m_objFrom, New MailAddress(strToAddress))
            objMessage.Subject = strSubject
            objMessage.Body = strBody
            If strAttachFile.Length > 0 Then objMessage.Attachments.Add(New Attachment(strAttachFile))
            Using objClient As New SmtpClient(m_objRegistry.gfnc_strRegistry(strSubKey, "SmtpServer"), _
                                              m_objRegistry.gfnc_intRegistry(strSubKey, "SmtpPort"))
                If strAccount IsNot Nothing AndAlso strAccount.Length > 0 Then
                    objClient.Credentials = New System.Net.NetworkCredential(strAccount, m_objRegistry.gfnc_strRegistry(strSubKey, "Password"))
                End If
                objClient.Send(objMessage)
            End Using
        End Using
        Return True
    End Function

End Class
