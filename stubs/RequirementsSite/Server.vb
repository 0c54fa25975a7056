' Stand-in for the game requirements web site, which can't be reached here. It listens on
' 127.0.0.1 and answers "GET <address or path>/<title>" with the page of <folder>/<title>.txt,
' whose "Label: value" lines it writes in the site's markup, or 404 when there is none. The
' program reaches it as its HTTP proxy. Usage: RequirementsSite.exe <port> <folder>

Public Class Server
    Private ReadOnly listener As TcpListener
    Private ReadOnly gamesFolder As String

    ' Port 0 takes a free port.
    Public Sub New(ByVal port As Integer, ByVal folder As String)
        gamesFolder = folder
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim serving As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim target = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                Dim title = Uri.UnescapeDataString(target.Substring(target.LastIndexOf("/"c) + 1))
                Dim file = Path.Combine(gamesFolder, title & ".txt")
                Dim status = "404 Not Found", page = ""
                If IO.File.Exists(file) Then
                    status = "200 OK"
                    page = "<b>" & title & "</b><br/>" & String.Join("", IO.File.ReadAllLines(file).Select(Function(line) line & "<br/>"))
                End If
                Dim body = Encoding.UTF8.GetBytes(page)
                Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                                                   "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    Shared Sub Main(ByVal args As String())
        Dim site As New Server(CInt(args(0)), args(1))
        Console.WriteLine("Serving " & args(1) & " on 127.0.0.1:" & site.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Class
