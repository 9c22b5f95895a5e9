' Stand-in for the Zune web services; not the real services. The upstream of all that the program
' fetches over HTTP, reached through http_proxy: it listens on 127.0.0.1 at the port given on its
' command line, answers social.zune.net/search.aspx?keyword=... with a page that links each artist
' of artists.txt (beside it: UUID, tab, name) whose name holds the keyword, and any other request
' with a short plain answer naming the host and path it was asked for.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Web

Module ZuneServices
    Private artists As String()

    Sub Main(ByVal args As String())
        artists = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "artists.txt"))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Zune web services stand-in listening on 127.0.0.1:" & args(0))
        While True
            ThreadPool.QueueUserWorkItem(AddressOf Answer, listener.AcceptTcpClient())
        End While
    End Sub

    Private Function ReadLine(ByVal stream As Stream) As String
        Dim line As New StringBuilder
        Dim b As Integer = stream.ReadByte()
        While b >= 0 AndAlso b <> 10
            If b <> 13 Then line.Append(ChrW(b))
            b = stream.ReadByte()
        End While
        Return line.ToString
    End Function

    Private Sub Answer(ByVal state As Object)
        Using client As TcpClient = CType(state, TcpClient)
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim url As New Uri(ReadLine(stream).Split(" "c)(1))
                Dim contentLength As Integer = 0
                Dim header As String = ReadLine(stream)
                While header <> ""
                    If header.ToLowerInvariant().StartsWith("content-length:") Then contentLength = CInt(header.Substring(15))
                    header = ReadLine(stream)
                End While
                Dim requestBody As Byte() = New BinaryReader(stream).ReadBytes(contentLength)

                Dim body As String = "Zune web services stand-in: " & url.Host & url.PathAndQuery
                Dim contentType As String = "text/plain"
                If url.Host = "social.zune.net" AndAlso url.AbsolutePath = "/search.aspx" Then
                    Dim keyword As String = HttpUtility.ParseQueryString(url.Query)("keyword")
                    body = "<html><body>"
                    For Each artist In artists
                        Dim fields() As String = artist.Split(ControlChars.Tab)
                        If keyword <> "" AndAlso fields(1).IndexOf(keyword, StringComparison.OrdinalIgnoreCase) >= 0 Then
                            body &= String.Format("<a href=""{0}#artist#{1}"">{2}</a>", fields(0), fields(1), HttpUtility.HtmlEncode(fields(1)))
                        End If
                    Next
                    body &= "</body></html>"
                    contentType = "text/html"
                End If

                Dim bodyBytes As Byte() = Encoding.UTF8.GetBytes(body)
                Dim head As Byte() = Encoding.ASCII.GetBytes(String.Format("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: {0}; charset=utf-8" & vbCrLf & "Content-Length: {1}" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf, contentType, bodyBytes.Length))
                stream.Write(head, 0, head.Length)
                stream.Write(bodyBytes, 0, bodyBytes.Length)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End Using
    End Sub
End Module
