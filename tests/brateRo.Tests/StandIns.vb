Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' The JIRA and ZALNETIA stand-ins (stubs/JiraServer, stubs/ZalnetiaServer, copied beside the tests)
''' started with mono on free ports of 127.0.0.1, each with its data in memory, and stopped at the end.
''' </summary>
Public NotInheritable Class StandIns
    Implements IDisposable

    ''' <summary>
    ''' Handles to the two server processes, kept so Stop can kill them.
    ''' </summary>
    Private ReadOnly m_jira As Process
    Private ReadOnly m_zalnetia As Process

    Public ReadOnly Property JiraUrl As String
    Public ReadOnly Property ZalnetiaUrl As String

    ''' <summary>
    ''' Ports are chosen first because each server takes its port as its only argument, and the URLs
    ''' are built from the same numbers.
    ''' </summary>
    Public Sub New()
        Dim jiraPort As Integer = FreePort()
        Dim zalnetiaPort As Integer = FreePort()
        m_jira = Start("JiraServer.exe", jiraPort)
        m_zalnetia = Start("ZalnetiaServer.exe", zalnetiaPort)
        JiraUrl = "http://127.0.0.1:" & jiraPort & "/"
        ' The ZALNETIA URL points at the web-service endpoint path, not at the server root.
        ZalnetiaUrl = "http://127.0.0.1:" & zalnetiaPort & "/psws/psWS.asmx"
    End Sub

    ''' <summary>
    ''' Lets a test make the JIRA server stop answering. Dispose then finds the process exited and
    ''' skips it.
    ''' </summary>
    Public Sub StopJira()
        [Stop](m_jira)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop](m_jira)
        [Stop](m_zalnetia)
    End Sub

    ''' <summary>
    ''' Binding to port 0 makes the system assign a free loopback port. The probe is stopped at once
    ''' so the server can bind that port.
    ''' </summary>
    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    ''' <summary>
    ''' Starts the program under mono in the test's base directory, with the port as its argument.
    ''' Standard output is redirected so the first line can be read.
    ''' </summary>
    Private Shared Function Start(program As String, port As Integer) As Process
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", program & " " & port) With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The first line tells that it listens; the rest is drained so the server never blocks.
        Dim firstLine As String = server.StandardOutput.ReadLine()
        ' ReadLine blocks until the server writes its first line, so the constructor returns only
        ' once the server reports listening. A closed stream gives Nothing, and the start fails.
        If firstLine Is Nothing OrElse Not firstLine.Contains("listening") Then Throw New InvalidOperationException(program & " did not start: " & firstLine)
        ' Reading the rest on another task keeps the output pipe from filling and stalling the
        ' server's writes.
        Task.Run(Sub() server.StandardOutput.ReadToEnd())
        Return server
    End Function

    Private Shared Sub [Stop](server As Process)
        ' Lets Stop be called twice, as StopJira followed by Dispose does.
        If server.HasExited Then Return
        server.Kill()
        ' Waits so the process is gone before Stop returns.
        server.WaitForExit()
    End Sub

End Class

''' <summary>
''' A small SMTP server on 127.0.0.1:25 (where Sync.vb sends the error e-mail) that accepts every
''' message and keeps what it was sent.
''' </summary>
Public NotInheritable Class SmtpListener
    Implements IDisposable

    ''' <summary>
    ''' Fixed port 25, so only one SmtpListener can listen at a time.
    ''' </summary>
    Private ReadOnly m_listener As New TcpListener(IPAddress.Loopback, 25)
    ''' <summary>
    ''' Shared between the Serve thread, which adds, and the Messages getter, which reads, so both
    ''' lock on it.
    ''' </summary>
    Private ReadOnly m_messages As New List(Of String)

    Public Sub New()
        m_listener.Start()
        ' A background thread does not keep the test process alive when the tests end.
        Dim thread As New Thread(AddressOf Serve) With {.IsBackground = True}
        thread.Start()
    End Sub

    ''' <summary>
    ''' The DATA part of each message received, headers and body.
    ''' </summary>
    Public ReadOnly Property Messages As List(Of String)
        Get
            SyncLock m_messages
                ' A copy is returned so callers can enumerate it while Serve keeps adding.
                Return m_messages.ToList()
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Serves one connection at a time with fixed replies. The outer loop ends only when Dispose
    ''' stops the listener and AcceptTcpClient throws.
    ''' </summary>
    Private Sub Serve()
        Try
            Do
                Using client As TcpClient = m_listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    ' AutoFlush sends each reply at once, and CRLF is the line ending SMTP uses.
                    Dim writer As New StreamWriter(stream, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 localhost")
                    Do
                        Dim line As String = reader.ReadLine()
                        If line Is Nothing Then Exit Do
                        ' The command is the first space-separated word in upper case, so "mail
                        ' FROM:<x>" is handled as MAIL.
                        Dim command As String = line.Split(" "c)(0).ToUpperInvariant()
                        If command = "DATA" Then
                            writer.WriteLine("354 go on")
                            Dim data As New StringBuilder()
                            Do
                                line = reader.ReadLine()
                                ' A line holding only "." ends the message, and Nothing means the
                                ' client closed the connection.
                                If line Is Nothing OrElse line = "." Then Exit Do
                                data.AppendLine(line)
                            Loop
                            SyncLock m_messages
                                m_messages.Add(data.ToString())
                            End SyncLock
                            writer.WriteLine("250 accepted")
                        ElseIf command = "QUIT" Then
                            writer.WriteLine("221 bye")
                            Exit Do
                        Else
                            ' Any other command, such as HELO, MAIL or RCPT, gets 250 so the
                            ' sender carries on.
                            writer.WriteLine("250 ok")
                        End If
                    Loop
                End Using
            Loop
        Catch ex As SocketException
            ' The listener was stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_listener.Stop()
    End Sub

End Class
