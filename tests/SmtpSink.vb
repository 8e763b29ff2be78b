Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' A local SMTP server for the mail tests: takes every message and keeps its recipients and text.
''' </summary>
Public Class SmtpSink
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system pick a free loopback port, so tests run in parallel processes without
    ''' clashing; the chosen number is read back into Port.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    ''' <summary>
    ''' One entry per message: its RCPT lines followed by its DATA text, after Decoded. A concurrent
    ''' queue is used because the accept thread adds while the test thread reads.
    ''' </summary>
    Public ReadOnly Received As New Concurrent.ConcurrentQueue(Of String)
    Public ReadOnly Port As Integer

    Public Sub New()
        listener.Start()
        ' The real port is known only after Start has bound the listener.
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        ' A background thread does not keep the test process alive, and it serves one client at a
        ' time.
        Dim serve As New Thread(AddressOf Accept) With {.IsBackground = True}
        serve.Start()
    End Sub

    ''' <summary>
    ''' Each connection gets a 220 greeting and then a 250 for every command, with 354 before the
    ''' DATA body. QUIT or a closed stream ends the session with 221. The loop ends when the stopped
    ''' listener makes AcceptTcpClient throw, and the catch swallows that.
    ''' </summary>
    Private Sub Accept()
        Try
            While True
                Using client = listener.AcceptTcpClient(), stream = client.GetStream(),
                      reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 sink")
                    Dim mail As New Text.StringBuilder
                    Dim line = reader.ReadLine()
                    While line IsNot Nothing AndAlso Not line.StartsWith("QUIT")
                        ' RCPT lines are kept verbatim so tests can check recipients; HELO, MAIL
                        ' and other commands only get the 250.
                        If line.StartsWith("RCPT") Then mail.Append(line & vbCrLf)
                        If line.StartsWith("DATA") Then
                            writer.WriteLine("354 go on")
                            line = reader.ReadLine()
                            ' Reads up to the lone "." end-of-data line; lines are kept as sent,
                            ' without undoing any dot-stuffing.
                            While line <> "."
                                mail.Append(line & vbCrLf)
                                line = reader.ReadLine()
                            End While
                            ' The message is queued before the 250 that answers DATA, so it is in
                            ' Received by the time the client sees that reply.
                            Received.Enqueue(Decoded(mail.ToString()))
                        End If
                        writer.WriteLine("250 ok")
                        line = reader.ReadLine()
                    End While
                    writer.WriteLine("221 bye")
                End Using
            End While
        Catch ex As Exception
        End Try
    End Sub

    ' Encoded words (B and Q) and the base64 text parts in UTF-8 decoded; other parts stay base64.
    Private Shared Function Decoded(raw As String) As String
        Dim utf8 = System.Text.Encoding.UTF8
        ' The lazy match stops at the first "?=", so each B encoded word is decoded from base64 to
        ' UTF-8 on its own.
        Dim mail = Regex.Replace(raw, "=\?utf-8\?B\?(.*?)\?=", Function(m) utf8.GetString(Convert.FromBase64String(m.Groups(1).Value)), RegexOptions.IgnoreCase)
        ' In Q words "_" becomes a space, "=XX" becomes that hex byte and any other character
        ' becomes its own byte, and the bytes are then read as UTF-8; "a_=41" gives 61 20 41, "a
        ' A".
        mail = Regex.Replace(mail, "=\?utf-8\?Q\?(.*?)\?=",
                             Function(m) utf8.GetString(Regex.Matches(m.Groups(1).Value.Replace("_", " "), "=([0-9A-F]{2})|.").Cast(Of Match).Select(
                                 Function(c) If(c.Groups(1).Success, Convert.ToByte(c.Groups(1).Value, 16), CByte(AscW(c.Value)))).ToArray()), RegexOptions.IgnoreCase)
        ' A base64 run is decoded only after a "charset=utf-8" line that ends in CRLF, any further
        ' header lines and a blank line.
        Return Regex.Replace(mail, "(?<=charset=utf-8\r\n(?:[^\r\n]+\r\n)*\r\n)[A-Za-z0-9+/=\r\n]+",
                             Function(m) utf8.GetString(Convert.FromBase64String(m.Value)), RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Stopping the listener unblocks AcceptTcpClient with an exception, which ends the accept
    ''' thread.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
