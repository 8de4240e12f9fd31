Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Answers for the maker's site on 127.0.0.1, set as the proxy of the program's requests: 200 for
''' the pages in Pages, 404 for the rest.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Pages As New HashSet(Of String)
    ''' <summary>
    ''' Port 0 lets the system pick a free port, which is read back when the proxy is set.
    ''' </summary>
    ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
    ReadOnly OldProxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New(ByVal ParamArray Answered() As String)
        Pages.UnionWith(Answered)
        Listener.Start()
        ' Requests that use the default proxy now come here, with the full address in their
        ' request line.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(Listener.LocalEndpoint, IPEndPoint).Port)
        Dim Server As New Threading.Thread(AddressOf Serve)
        ' A background thread, so one blocked in AcceptTcpClient does not keep the process
        ' running.
        Server.IsBackground = True
        Server.Start()
    End Sub

    Sub Serve()
        Try
            Do
                Using Client As TcpClient = Listener.AcceptTcpClient(), Stream As NetworkStream = Client.GetStream()
                    Dim Reader As New StreamReader(Stream)
                    ' The second word of the request line, for example a full address ending in
                    ' /Date_on_Taskbar/WeekTime31.htm, is cut to its last segment, WeekTime31.htm.
                    Dim Page As String = Reader.ReadLine().Split(" "c)(1).Split("/"c).Last()
                    ' Skips the headers up to the blank line. At end of stream ReadLine gives
                    ' Nothing, which equals "" in VB, so a closed connection ends the loop too.
                    Do Until Reader.ReadLine() = ""
                    Loop
                    Dim Status As String = If(Pages.Contains(Page), "200 OK", "404 Not Found")
                    ' An empty body and Connection: close, so the client neither waits for content
                    ' nor reuses the connection.
                    Dim Answer As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    Stream.Write(Answer, 0, Answer.Length)
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
        WebRequest.DefaultWebProxy = OldProxy
    End Sub

End Class
