Imports System.IO
Imports System.Net

''' <summary>
''' The program as it starts with "Start with Zune Software" set: frmMain shown with the database
''' file beside the program, which holds one artist from an earlier run. The tests share it one at
''' a time, since the settings and the proxy's port are shared too.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    Public ReadOnly form As frmMain
    Public ReadOnly proxyStartedAtLoad As Boolean

    Public Sub New()
        Settings.firstStart = False
        Settings.startupProxy = True
        Dim dbFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZuneDatabase.xml")
        File.Delete(dbFile)
        Dim earlier As ZuneDatabase = ZuneDatabase.Load(dbFile)
        earlier.AddArtist(New ZuneArtist With {.name = "Earlier Artist", .uuid = ZuneHelpers.CreateUUID()})
        earlier.Save()

        form = Zune_Customs.My.MyProject.Forms.frmMain
        form.Show()
        proxyStartedAtLoad = form.proxy.running
    End Sub

    Friend Shared ReadOnly Property Settings() As Zune_Customs.My.MySettings
        Get
            Return Zune_Customs.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Sends a request through the program's proxy, as the Zune software does.
    ''' </summary>
    Public Shared Function Fetch(ByVal url As String, Optional ByVal body As String = Nothing) As Byte()
        Dim request As HttpWebRequest = WebRequest.Create(url)
        request.Proxy = New WebProxy("127.0.0.1", CInt(Settings.listenPort))
        If body IsNot Nothing Then
            request.Method = "POST"
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
            request.GetRequestStream().Write(bytes, 0, bytes.Length)
        End If
        Using response As WebResponse = request.GetResponse(), copy As New MemoryStream
            response.GetResponseStream().CopyTo(copy)
            Return copy.ToArray()
        End Using
    End Function

    Public Shared Function FetchText(ByVal url As String, Optional ByVal body As String = Nothing) As String
        Return Text.Encoding.UTF8.GetString(Fetch(url, body))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub
End Class

<CollectionDefinition("app")> _
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
