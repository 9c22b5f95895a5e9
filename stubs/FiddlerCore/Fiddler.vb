' Stand-in for FiddlerCore, the proxy library that the program is built on; not the real library.
' A small working HTTP proxy on 127.0.0.1 with only the members that the program calls: it reads a
' plain-HTTP proxy request, raises BeforeRequest, sends the request on to its host with the
' framework's own web request (so http_proxy and no_proxy apply), buffers the answer, raises
' BeforeResponse and returns the session's response. Registering as the system proxy is
' Windows-only; this stand-in never does it.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Delegate Sub SessionStateHandler(ByVal oSession As Session)

Public Class FiddlerApplication
    Public Shared Event BeforeRequest As SessionStateHandler
    Public Shared Event BeforeResponse As SessionStateHandler

    Private Shared listener As TcpListener

    Public Shared Sub Startup(ByVal iListenPort As Integer, ByVal bRegisterAsSystemProxy As Boolean, ByVal bDecryptSSL As Boolean)
        listener = New TcpListener(IPAddress.Loopback, iListenPort)
        listener.Start()
        Dim acceptThread As New Thread(AddressOf AcceptClients)
        acceptThread.IsBackground = True
        acceptThread.Start(listener)
    End Sub

    Public Shared Sub Shutdown()
        listener.Stop()
    End Sub

    Private Shared Sub AcceptClients(ByVal server As Object)
        Try
            While True
                ThreadPool.QueueUserWorkItem(AddressOf HandleClient, CType(server, TcpListener).AcceptTcpClient())
            End While
        Catch ex As Exception
            ' Shutdown stopped the listener.
        End Try
    End Sub

    Private Shared Sub HandleClient(ByVal state As Object)
        Using client As TcpClient = CType(state, TcpClient)
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim answer As Byte()
                Try
                    Dim oS As New Session(stream)
                    RaiseEvent BeforeRequest(oS)
                    oS.FetchResponse()
                    RaiseEvent BeforeResponse(oS)
                    answer = oS.GetAnswer()
                Catch ex As Exception When TypeOf ex IsNot IOException
                    answer = Encoding.UTF8.GetBytes("HTTP/1.1 502 Bad Gateway" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & ex.Message)
                End Try
                stream.Write(answer, 0, answer.Length)
            Catch ex As IOException
                ' The client went away.
            End Try
        End Using
    End Sub
End Class

Public Class Session
    ''' <summary>
    ''' Only a buffered session answers with the changes made in BeforeResponse; any other gets
    ''' the upstream answer unchanged.
    ''' </summary>
    Public bBufferResponse As Boolean

    Private ReadOnly method As String
    Private ReadOnly url As Uri
    Private ReadOnly requestHeaders As New WebHeaderCollection
    Private ReadOnly requestBodyBytes As Byte()
    Private bypassServer As Boolean
    Private responseCode As Integer = 200
    Private responseStatus As String = "OK"
    Private ReadOnly responseHeaders As New WebHeaderCollection
    Private responseBodyBytes As Byte() = New Byte() {}
    Private upstreamAnswer As Byte()

    Friend Sub New(ByVal stream As Stream)
        Dim requestLine() As String = ReadLine(stream).Split(" "c)
        method = requestLine(0)
        url = New Uri(requestLine(1))
        Dim header As String = ReadLine(stream)
        While header <> ""
            requestHeaders.Add(header)
            header = ReadLine(stream)
        End While
        requestBodyBytes = New BinaryReader(stream).ReadBytes(CInt(Val(requestHeaders("Content-Length"))))
    End Sub

    Private Shared Function ReadLine(ByVal stream As Stream) As String
        Dim line As New StringBuilder
        Dim b As Integer = stream.ReadByte()
        While b <> 10
            If b < 0 Then Throw New EndOfStreamException()
            If b <> 13 Then line.Append(ChrW(b))
            b = stream.ReadByte()
        End While
        Return line.ToString
    End Function

    Public ReadOnly Property hostname() As String
        Get
            Return url.Host
        End Get
    End Property

    Public ReadOnly Property PathAndQuery() As String
        Get
            Return url.PathAndQuery
        End Get
    End Property

    ''' <summary>
    ''' Answers the session with an empty 200 response; the server is never contacted.
    ''' </summary>
    Public Sub utilCreateResponseAndBypassServer()
        bypassServer = True
    End Sub

    Friend Sub FetchResponse()
        If Not bypassServer Then
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.Method = method
            request.AllowAutoRedirect = False
            For Each name As String In requestHeaders
                Select Case name.ToLowerInvariant()
                    Case "content-type" : request.ContentType = requestHeaders(name)
                    Case "user-agent" : request.UserAgent = requestHeaders(name)
                    Case "accept" : request.Accept = requestHeaders(name)
                    Case Else
                        If Not WebHeaderCollection.IsRestricted(name) Then request.Headers.Add(name, requestHeaders(name))
                End Select
            Next
            If requestBodyBytes.Length > 0 Then
                request.ContentLength = requestBodyBytes.Length
                Using body As Stream = request.GetRequestStream()
                    body.Write(requestBodyBytes, 0, requestBodyBytes.Length)
                End Using
            End If

            Dim response As HttpWebResponse
            Try
                response = CType(request.GetResponse(), HttpWebResponse)
            Catch ex As WebException When ex.Response IsNot Nothing
                response = CType(ex.Response, HttpWebResponse)
            End Try
            responseCode = response.StatusCode
            responseStatus = response.StatusDescription
            For Each name As String In response.Headers
                Select Case name.ToLowerInvariant()
                    Case "content-length", "transfer-encoding", "connection", "keep-alive"
                    Case Else : responseHeaders.Add(name, response.Headers(name))
                End Select
            Next
            Using body As Stream = response.GetResponseStream(), copy As New MemoryStream
                body.CopyTo(copy)
                responseBodyBytes = copy.ToArray()
            End Using
            response.Close()
        End If
        If Not bBufferResponse Then upstreamAnswer = BuildAnswer()
    End Sub

    Friend Function GetAnswer() As Byte()
        Return If(bBufferResponse, BuildAnswer(), upstreamAnswer)
    End Function

    Private Function BuildAnswer() As Byte()
        Dim head As New StringBuilder
        head.AppendFormat("HTTP/1.1 {0} {1}" & vbCrLf, responseCode, responseStatus)
        For Each name As String In responseHeaders
            head.AppendFormat("{0}: {1}" & vbCrLf, name, responseHeaders(name))
        Next
        head.AppendFormat("Content-Length: {0}" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf, responseBodyBytes.Length)
        Dim answer As New MemoryStream
        Dim headBytes As Byte() = Encoding.UTF8.GetBytes(head.ToString)
        answer.Write(headBytes, 0, headBytes.Length)
        answer.Write(responseBodyBytes, 0, responseBodyBytes.Length)
        Return answer.ToArray()
    End Function

    ''' <summary>
    ''' Makes the file's bytes the response body with status 200; a missing file gives an empty
    ''' 404 response and False.
    ''' </summary>
    Public Function LoadResponseFromFile(ByVal sFilename As String) As Boolean
        Dim found As Boolean = File.Exists(sFilename)
        responseCode = If(found, 200, 404)
        responseStatus = If(found, "OK", "Not Found")
        responseBodyBytes = If(found, File.ReadAllBytes(sFilename), New Byte() {})
        Return found
    End Function

    ''' <summary>
    ''' Replaces every occurrence in the response body; False when there is none.
    ''' </summary>
    Public Function utilReplaceInResponse(ByVal sSearchFor As String, ByVal sReplaceWith As String) As Boolean
        Dim body As String = GetResponseBodyAsString()
        If Not body.Contains(sSearchFor) Then Return False
        responseBodyBytes = Encoding.UTF8.GetBytes(body.Replace(sSearchFor, sReplaceWith))
        Return True
    End Function

    Public Function GetResponseBodyAsString() As String
        Return Encoding.UTF8.GetString(responseBodyBytes)
    End Function

    Public Function GetRequestBodyAsString() As String
        Return Encoding.UTF8.GetString(requestBodyBytes)
    End Function
End Class
