Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Requests sent through the running proxy, with the web services stand-in as upstream.
''' </summary>
<Collection("app")> _
Public Class ProxyTests
    Private ReadOnly db As ZuneDatabase
    ''' <summary>
    ''' One temp PNG, 64 by 48 pixels, serves as the image file for every local image here, and the
    ''' image list test checks those dimensions.
    ''' </summary>
    Private Shared ReadOnly pictureFile As String = Path.Combine(Path.GetTempPath(), "zune-test-picture.png")

    ''' <summary>
    ''' Each test gets a new instance, so the proxy is started only when an earlier test in the
    ''' shared app collection has not already started it, and the picture file is rewritten every
    ''' time.
    ''' </summary>
    Public Sub New(ByVal app As AppFixture)
        db = app.form.db
        If Not app.form.proxy.running Then app.form.proxy.StartServer(db)
        Using picture As New Bitmap(64, 48)
            picture.Save(pictureFile, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' The artist gets a fresh UUID and is stored in the shared database, so the proxy can find it
    ''' by that UUID; a biography left as Nothing is passed through unchanged.
    ''' </summary>
    Private Function AddArtist(ByVal name As String, Optional ByVal biography As String = Nothing) As ZuneArtist
        Dim artist As New ZuneArtist With {.name = name, .uuid = ZuneHelpers.CreateUUID(), .biography = biography}
        db.AddArtist(artist)
        Return artist
    End Function

    ''' <summary>
    ''' Images go straight into db.Images keyed by their own UUID; with isLocal left True the URI is
    ''' read as a file path, and with False it is a web address.
    ''' </summary>
    Private Function AddImage(ByVal artist As ZuneArtist, ByVal type As ZuneImageType, ByVal uri As String, Optional ByVal isLocal As Boolean = True) As ZuneImage
        Dim image As New ZuneImage With {.UUID = ZuneHelpers.CreateUUID(), .artistUUID = artist.uuid, .URI = uri, .isLocal = isLocal, .type = type}
        db.Images.Add(image.UUID, image)
        Return image
    End Function

    ''' <summary>
    ''' Builds the catalog address the proxy answers for this artist; an empty request, as in the
    ''' artist page test, leaves the URL ending in "/".
    ''' </summary>
    Private Shared Function ArtistUrl(ByVal artist As ZuneArtist, ByVal request As String) As String
        Return "http://catalog.zune.net/v3.2/music/artist/" & artist.uuid & "/" & request
    End Function

    <Fact()> _
    Public Sub ArtistPage_NamesTheArtistAndItsBackgroundImages()
        Dim artist As ZuneArtist = AddArtist("Page Artist")
        Dim background As ZuneImage = AddImage(artist, ZuneImageType.Background, pictureFile)
        Dim deviceBackground As ZuneImage = AddImage(artist, ZuneImageType.DeviceBackground, pictureFile)

        Dim page As Xml.XmlDocument = New Xml.XmlDocument()
        page.LoadXml(AppFixture.FetchText(ArtistUrl(artist, "")))
        Dim xml As String = page.OuterXml
        Assert.Contains("<title>Page Artist</title>", xml)
        Assert.Contains(artist.uuid, xml)
        Assert.Contains("<backgroundImage><id>urn:uuid:" & background.UUID, xml)
        Assert.Contains("<deviceBackgroundImage><id>urn:uuid:" & deviceBackground.UUID, xml)
    End Sub

    <Fact()> _
    Public Sub BiographyPage_HoldsTheEncodedBiography()
        ' The text mixes XML-special characters with a doubled "#br#" marker; the assertion below
        ' expects the doubled marker to become a single CRLF.
        Dim artist As ZuneArtist = AddArtist("Biography Page Artist", "Rock & <roll>#br##br#Second")

        Dim page As New Xml.XmlDocument()
        page.LoadXml(AppFixture.FetchText(ArtistUrl(artist, "biography")))
        ' InnerText undoes XML escaping, so matching the raw "&" and "<roll>" shows the page both
        ' parsed and kept the characters.
        Assert.Equal("Rock & <roll>" & vbCrLf & "Second", page.DocumentElement("content").InnerText)
        Assert.Equal("Biography Page Artist", page.DocumentElement("title").InnerText)
    End Sub

    <Fact()> _
    Public Sub ImageList_HasAnEntryForEachGalleryImageWithItsSize()
        Dim artist As ZuneArtist = AddArtist("Gallery Artist")
        Dim gallery As ZuneImage = AddImage(artist, ZuneImageType.Gallery, pictureFile)
        ' The background image must not count as a gallery entry, and the second artist has only a
        ' background, so its list must be empty.
        AddImage(artist, ZuneImageType.Background, pictureFile)
        Dim bare As ZuneArtist = AddArtist("Artist Without Gallery")
        AddImage(bare, ZuneImageType.Background, pictureFile)

        Dim page As New Xml.XmlDocument()
        page.LoadXml(AppFixture.FetchText(ArtistUrl(artist, "images")))
        Dim entries = page.GetElementsByTagName("entry")
        Assert.Equal(1, entries.Count)
        Assert.Contains(gallery.UUID, entries(0).InnerXml)
        ' Width and height must match the 64 by 48 bitmap written in the constructor.
        Assert.Equal("64", page.GetElementsByTagName("width")(0).InnerText)
        Assert.Equal("48", page.GetElementsByTagName("height")(0).InnerText)

        page.LoadXml(AppFixture.FetchText(ArtistUrl(bare, "images")))
        Assert.Equal(0, page.GetElementsByTagName("entry").Count)
    End Sub

    <Fact()> _
    Public Sub ImageBytes_AreTheLocalFileOrTheCachedRemoteCopy()
        Dim artist As ZuneArtist = AddArtist("Image Bytes Artist")
        Dim local As ZuneImage = AddImage(artist, ZuneImageType.Gallery, pictureFile)
        ' A local image is answered with the file's bytes as they are.
        Assert.Equal(File.ReadAllBytes(pictureFile), AppFixture.Fetch("http://image.catalog.zune.net/v3.2/image/" & local.UUID))

        Dim hits As Integer = 0
        Dim server As New HttpListener()
        ' A small origin server on a fixed local port counts requests, so the test can tell when
        ' the proxy fetches the remote picture again.
        server.Prefixes.Add("http://127.0.0.1:8879/")
        server.Start()
        Dim serving As New Thread(Sub()
                                      Try
                                          While True
                                              Dim context As HttpListenerContext = server.GetContext()
                                              hits += 1
                                              context.Response.OutputStream.Write(File.ReadAllBytes(pictureFile), 0, CInt(New FileInfo(pictureFile).Length))
                                              context.Response.Close()
                                          End While
                                      Catch ex As Exception
                                      End Try
                                  End Sub)
        serving.IsBackground = True
        serving.Start()
        Try
            Dim remote As ZuneImage = AddImage(artist, ZuneImageType.Gallery, "http://127.0.0.1:8879/remote.png", False)
            Assert.Equal(File.ReadAllBytes(pictureFile), AppFixture.Fetch("http://image.catalog.zune.net/v3.2/image/" & remote.UUID))
            ' The first fetch of a remote image leaves a copy named after its UUID in the temp
            ' directory.
            Assert.True(File.Exists(Zune_Customs.Constants.DIR_TEMP & remote.UUID & ".img"))

            ' The hit count taken here must stay the same through the next fetch, so after
            ' UpdateTemp the bytes have to come from the cached copy rather than a new request to
            ' the origin.
            Dim hitsBefore As Integer = hits
            remote.UpdateTemp()
            Assert.Equal(File.ReadAllBytes(pictureFile), AppFixture.Fetch("http://image.catalog.zune.net/v3.2/image/" & remote.UUID))
            Assert.Equal(hitsBefore, hits)
        Finally
            ' Stopping the listener makes the blocked GetContext call throw, which the empty Catch
            ' absorbs and which ends the serving loop; the thread is a background thread, so it
            ' cannot keep the test process alive.
            server.Stop()
        End Try
    End Sub

    <Fact()> _
    Public Sub AlbumMetadata_IsFilledForAStoredArtist()
        AddArtist("Metadata Artist")
        ' {0} is a request ID that must come back unchanged, and {1} is the artist name the proxy
        ' looks up.
        Dim request As String = "<METADATA><MDQ-CD><mdqRequestID>{0}</mdqRequestID><album><artist><text>{1}</text></artist></album></MDQ-CD></METADATA>"

        Dim answer As New Xml.XmlDocument()
        answer.LoadXml(AppFixture.FetchText("http://info.music.metaservices.microsoft.com/ZuneAPI/getmdrcd.aspx", String.Format(request, "req-7", "Metadata Artist")))
        Assert.Equal("req-7", answer.SelectSingleNode("//mdqRequestID").InnerText)
        Assert.Equal("Metadata Artist", answer.SelectSingleNode("//album/artist").InnerText)
        ' The proxy answers with this fixed album ID for a stored artist.
        Assert.Equal("R   190631", answer.SelectSingleNode("//album/albumID").InnerText)

        ' An artist that is not in the database is passed on to the upstream instead of being
        ' answered by the proxy.
        Assert.StartsWith("Zune web services stand-in:", AppFixture.FetchText("http://info.music.metaservices.microsoft.com/ZuneAPI/getmdrcd.aspx", String.Format(request, "req-8", "Unknown Artist")))
    End Sub

    <Fact()> _
    Public Sub UnknownArtistsImagesAndHostsGetTheUpstreamAnswer()
        ' This UUID is not added by any test here, so each of these requests falls through to the
        ' upstream.
        Dim unknown As String = "00000000-1111-2222-3333-444444444444"
        For Each url In {"http://catalog.zune.net/v3.2/music/artist/" & unknown & "/biography",
                         "http://catalog.zune.net/v3.2/music/artist/" & unknown & "/",
                         "http://catalog.zune.net/v3.2/music/artist/" & unknown & "/images",
                         "http://image.catalog.zune.net/v3.2/image/" & unknown,
                         "http://www.example.test/page"}
            Assert.Equal("Zune web services stand-in: " & url.Substring(7), AppFixture.FetchText(url))
        Next
    End Sub

    <Fact()> _
    Public Sub WebTrends_IsAnsweredByTheProxyOnlyWhenBlocked()
        Dim url As String = "http://m.webtrends.com/dcs/event.gif"
        ' The setting is shared by the whole collection, so the Finally block resets it to False
        ' even when the assertion fails.
        AppFixture.Settings.blockWebtrends = True
        Try
            Assert.Empty(AppFixture.Fetch(url))
        Finally
            AppFixture.Settings.blockWebtrends = False
        End Try
        ' With blocking off, the same request reaches the upstream instead of getting the proxy's
        ' empty reply.
        Assert.Equal("Zune web services stand-in: m.webtrends.com/dcs/event.gif", AppFixture.FetchText(url))
    End Sub
End Class
