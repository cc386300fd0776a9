Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports MimeKit

''' <summary>
''' An SMTP server on 127.0.0.1 for the tests: it offers AUTH PLAIN, accepts one user and password,
''' and keeps each login it is given and each message it receives
''' </summary>
Friend NotInheritable Class TestSmtpServer
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system pick a free port, which Port reads back once Start has run.
    ''' </summary>
    Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
    ''' <summary>
    ''' Each entry is user:password as decoded, whether it was accepted or refused.
    ''' </summary>
    Friend ReadOnly Logins As New List(Of String)
    Friend ReadOnly Messages As New List(Of MimeMessage)

    Friend Sub New(ByVal user As String, ByVal password As String)

        Listener.Start()
        ' Serve runs on a background thread so that it can answer while a test blocks the UI
        ' thread, and so that the thread does not keep the process alive.
        Dim serving As New Thread(Sub() Serve(user, password)) With {.IsBackground = True}
        serving.Start()

    End Sub

    Friend ReadOnly Property Port As Integer
        Get
            Return CType(Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve(ByVal user As String, ByVal password As String)

        Try
            ' Clients are served one at a time, each until QUIT or the end of the stream, and then
            ' the next one is accepted.
            Do
                Using client As TcpClient = Listener.AcceptTcpClient()
                    Dim reader As New StreamReader(client.GetStream(), Encoding.UTF8)
                    Dim writer As New StreamWriter(client.GetStream(), New UTF8Encoding(False)) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 localhost")
                    Dim line As String = reader.ReadLine()
                    Do Until line Is Nothing OrElse line.ToUpperInvariant() = "QUIT"
                        Dim words As String() = line.Split(" "c)
                        Select Case words(0).ToUpperInvariant()
                            Case "EHLO"
                                ' The two-line EHLO reply offers AUTH as the only extension, which
                                ' is what makes SendMail log in at all.
                                writer.WriteLine("250-localhost" & vbCrLf & "250 AUTH PLAIN")
                            Case "AUTH"
                                ' AUTH PLAIN may carry its Base64 credentials on the same line or,
                                ' after an empty 334 challenge, on the next line.
                                If words.Length < 3 Then
                                    writer.WriteLine("334 ")
                                    words = {"AUTH", "PLAIN", reader.ReadLine()}
                                End If
                                ' The decoded text is authzid NUL user NUL password, so parts 1
                                ' and 2 are the user and the password.
                                Dim login As String() = Encoding.UTF8.GetString(Convert.FromBase64String(words(2))).Split(ChrW(0))
                                Logins.Add(login(1) & ":" & login(2))
                                writer.WriteLine(If(login(1) = user AndAlso login(2) = password, "235 Accepted", "535 Refused"))
                            Case "DATA"
                                writer.WriteLine("354 Go on")
                                Dim data As New StringBuilder
                                line = reader.ReadLine()
                                Do Until line = "."
                                    ' The client doubles a leading dot, so one is removed here,
                                    ' and a line holding only a dot ends the data.
                                    data.Append(If(line.StartsWith("."), line.Substring(1), line)).Append(vbCrLf)
                                    line = reader.ReadLine()
                                Loop
                                ' A message is kept only when DATA completes, so a failed connect
                                ' or login leaves the list empty.
                                Messages.Add(MimeMessage.Load(New MemoryStream(Encoding.UTF8.GetBytes(data.ToString()))))
                                writer.WriteLine("250 Kept")
                            Case Else
                                writer.WriteLine("250 OK")
                        End Select
                        line = reader.ReadLine()
                    Loop
                    writer.WriteLine("221 Bye")
                End Using
            Loop
        Catch ex As SocketException
            'Stopped by Dispose
        Catch ex As ObjectDisposedException
            'Stopped by Dispose
        End Try

    End Sub

    ''' <summary>
    ''' Stopping the listener makes the blocked AcceptTcpClient throw, and Serve ends through its
    ''' catch blocks.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        Listener.Stop()

    End Sub

End Class
