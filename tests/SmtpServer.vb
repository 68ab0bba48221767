''' <summary>
''' Debian's aiosmtpd on a free loopback port, for the tests that send mail. Output holds what it
''' printed of each message it received.
''' </summary>
Friend Class SmtpServer
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private m_prcServer As Process
    Private m_sbOutput As New Text.StringBuilder

    Public Sub New()
        ' Binding to port 0 lets the OS choose a free loopback port, which is read back and
        ' released for the server.
        Dim lsnFree As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        lsnFree.Start()
        Port = DirectCast(lsnFree.LocalEndpoint, Net.IPEndPoint).Port
        lsnFree.Stop()
        ' -u keeps Python's stdout unbuffered, so each line the server prints about a message
        ' reaches the handler as it is written.
        m_prcServer = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & Port) With {
                                        .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output lines arrive on another thread, so both appending and reading lock the same
        ' builder.
        AddHandler m_prcServer.OutputDataReceived, Sub(sender, e)
                                                       SyncLock m_sbOutput
                                                           m_sbOutput.AppendLine(e.Data)
                                                       End SyncLock
                                                   End Sub
        m_prcServer.BeginOutputReadLine()
        ' The constructor returns only once a TCP connect to the port succeeds; a refused
        ' connection just means not ready yet.
        WaitFor(Function()
                    Try
                        Using tcpClient As New Net.Sockets.TcpClient("127.0.0.1", Port)
                            Return True
                        End Using
                    Catch ex As Net.Sockets.SocketException
                        Return False
                    End Try
                End Function, 10)
    End Sub

    Public ReadOnly Property Output As String
        Get
            SyncLock m_sbOutput
                Return m_sbOutput.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Every message received, with its encoded words and base64 bodies decoded.
    ''' </summary>
    Public ReadOnly Property Received As String
        Get
            ' The first pass turns UTF-8 encoded words in the headers back into text, B as base64
            ' and Q through QDecode; for example, =?utf-8?Q?a_b?= becomes "a b".
            Dim strDecoded As String = Text.RegularExpressions.Regex.Replace(Output, "=\?utf-8\?([QB])\?(.*?)\?=",
                Function(m) Text.Encoding.UTF8.GetString(If(m.Groups(1).Value.ToUpper = "B", Convert.FromBase64String(m.Groups(2).Value), QDecode(m.Groups(2).Value))),
                Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' The second pass takes a base64 header, the rest of that part's headers up to the
            ' blank line, and then the shortest run of base64 lines before the END MESSAGE marker,
            ' and replaces that run with its UTF-8 text.
            Return Text.RegularExpressions.Regex.Replace(strDecoded, "(Content-Transfer-Encoding: base64\r?\n(?:.+\r?\n)*\r?\n)([A-Za-z0-9+/=\r\n]+?)(\r?\n-+ END MESSAGE)",
                Function(m) m.Groups(1).Value & Text.Encoding.UTF8.GetString(Convert.FromBase64String(m.Groups(2).Value)) & m.Groups(3).Value)
        End Get
    End Property

    ''' <summary>
    ''' "=" followed by two hex digits gives that byte, an underscore gives a space, and any other
    ''' character gives its own code; for example, a_=3D gives a, space, 0x3D.
    ''' </summary>
    Private Shared Function QDecode(ByVal strWord As String) As Byte()
        Dim lstBytes As New List(Of Byte)
        Dim intIndex As Integer = 0
        Do While intIndex < strWord.Length
            If strWord(intIndex) = "="c Then
                lstBytes.Add(Convert.ToByte(strWord.Substring(intIndex + 1, 2), 16))
                intIndex += 3
            Else
                lstBytes.Add(CByte(If(strWord(intIndex) = "_"c, 32, AscW(strWord(intIndex)))))
                intIndex += 1
            End If
        Loop
        Return lstBytes.ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed only if it is still running, and WaitForExit makes sure it is gone
        ' before Dispose returns.
        If Not m_prcServer.HasExited Then m_prcServer.Kill()
        m_prcServer.WaitForExit()
    End Sub

End Class
