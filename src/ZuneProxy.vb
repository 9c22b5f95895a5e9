' Runs a local FiddlerCore proxy that intercepts traffic to Zune catalog and metadata hosts and
' swaps the server's responses for XML built from template files and a ZuneDatabase. The
' constructor hooks BeforeRequest and BeforeResponse. BeforeRequest marks sessions to captured
' hosts as buffered, so BeforeResponse can pass them to ProcessZuneRequest. That method picks a
' template by host and path and fills its #placeholders#. StartServer stores the database that
' ProcessZuneRequest reads, and it and StopServer keep running and frmMain's status controls in
' step with the Fiddler listener.
Imports Fiddler
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Web
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

''' <summary>
''' The basic Zune proxy class.
''' </summary>
Public Class ZuneProxy
    Public Port As Integer = 80
    Public Name As String = "ZuneProxy/1.0.*"
    Public dataProvider As String = "AMG"
    Dim allSessions As List(Of Fiddler.Session) = New List(Of Session)
    ''' <summary>
    ''' Compared exactly against oS.hostname, so a host not spelled here is neither buffered nor
    ''' rewritten.
    ''' </summary>
    Public captureHosts As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Set by StartServer; every artist and image lookup in ProcessZuneRequest goes through it.
    ''' </summary>
    Private contentDB As ZuneDatabase
    Public running As Boolean
    Private Const ERROR_NO_MORE_ITEMS As Integer = 259

    ''' <summary>
    ''' Constructor for our proxy. Sets up our proxy hooks and what to look for to capture.
    ''' </summary>
    Sub New()
        'Setup hooks
        AddHandler FiddlerApplication.BeforeRequest, AddressOf BeforeRequest
        ' BeforeResponse fires for every session the proxy carries, not only captured hosts; the
        ' host filtering happens in ProcessZuneRequest.
        AddHandler FiddlerApplication.BeforeResponse, AddressOf BeforeResponse

        'Setup capture hosts
        With captureHosts
            .Add("catalog.zune.net")
            .Add("image.catalog.zune.net")
            .Add("info.music.metaservices.microsoft.com")
            ' Answered by the proxy itself when blockWebtrends is set; otherwise buffered like the
            ' others, but ProcessZuneRequest has no case for this host, so its responses pass
            ' through unchanged.
            .Add("m.webtrends.com")
        End With
    End Sub

    ''' <summary>
    ''' Starts up the proxy
    ''' </summary>
    ''' <param name="_db">Database object we pull from</param>
    Public Sub StartServer(ByRef _db As ZuneDatabase)
        ' The True argument registers the listener as the system proxy so the Zune client's
        ' traffic reaches it; False leaves HTTPS traffic undecrypted.
        FiddlerApplication.Startup(My.Settings.listenPort, True, False)
        frmMain.ToolStripSplitButton1.Text = "Proxy running..."
        frmMain.ToolStripSplitButton1.Image = My.Resources._112_Tick_Green_16x16_72
        frmMain.GlobalDisableToolStripMenuItem.Text = "Stop Proxy..."
        frmMain.GlobalDisableToolStripMenuItem.Image = My.Resources.delete_12x12
        ' Keeps the caller's database reference, so entries added to it later are visible to
        ' requests handled afterwards.
        contentDB = _db
        running = True
    End Sub

    ''' <summary>
    ''' Shuts down the proxy
    ''' </summary>
    Public Sub StopServer()
        ' Stops the listener and detaches the system proxy that StartServer registered.
        FiddlerApplication.Shutdown()
        frmMain.ToolStripSplitButton1.Text = "Proxy stopped..."
        frmMain.ToolStripSplitButton1.Image = My.Resources._1385_Disable_16x16_72
        frmMain.GlobalDisableToolStripMenuItem.Text = "Start Proxy..."
        frmMain.GlobalDisableToolStripMenuItem.Image = My.Resources.command_link_16x16
        running = False
    End Sub

    ''' <summary>
    ''' Called when our proxy is triggered with a specified filter.
    ''' </summary>
    ''' <param name="oS">The session object</param>
    Private Sub BeforeRequest(ByVal oS As Fiddler.Session)
        'Allows us to modify the results of sessions we execute on
        If captureHosts.Contains(oS.hostname) Then
            ' Fiddler holds the whole server response until BeforeResponse returns; without this
            ' the body would already be streaming to the client and the replacements would not
            ' reach it.
            oS.bBufferResponse = True
        End If
        ' Answers the request with an empty response and never contacts the real server.
        If oS.hostname = "m.webtrends.com" AndAlso My.Settings.blockWebtrends Then oS.utilCreateResponseAndBypassServer()
    End Sub

    ''' <summary>
    ''' Called through the proxy pipeline when we return
    ''' data to the client.
    ''' </summary>
    ''' <param name="oS">The session object</param>
    Private Sub BeforeResponse(ByVal oS As Session)
        ProcessZuneRequest(oS)
    End Sub

    ''' <summary>
    ''' Main function that takes care of all the requests.
    ''' </summary>
    ''' <param name="oS">The session object</param>
    Public Sub ProcessZuneRequest(ByVal oS As Session)
        ' Hosts without a case fall through untouched, so the client gets the real server's
        ' response.
        Select Case oS.hostname
            'catalog.zune.net will request information from our database based onw hat we want to share
            Case "catalog.zune.net"
                ' Only artist paths are rewritten; every other catalog path passes through.
                If oS.PathAndQuery.Contains("/music/artist/") Then
                    'The request we are wanting to take care of
                    Dim UUID As String = ZuneHelpers.regex_UUID.Match(oS.PathAndQuery).Value
                    ' Needs at least six slash-separated parts. For example,
                    ' "/en-US/music/artist/<uuid>/biography" splits into "", "en-US", "music",
                    ' "artist", "<uuid>", "biography", so index 5 is "biography". A trailing slash
                    ' after the UUID gives "" there, which selects the general-info case.
                    Dim request As String = oS.PathAndQuery.Split("/"c)(5)
                    Select Case request
                        'If it's the "biography" request, load the biography request template, set the artist biography based
                        'on data stored in our dictionary.
                        Case "biography"
                            Dim currArtist As ZuneArtist = contentDB.FindArtistByUUID(UUID)
                            ' Leaving early keeps the real server's biography for artists that are
                            ' not in the database.
                            If currArtist Is Nothing Then Exit Sub
                            ' Replaces the whole response body with the template before its
                            ' placeholders are filled one by one.
                            oS.LoadResponseFromFile(Constants.DIR_RESPONDS & "artist_biography.xml")
                            oS.utilReplaceInResponse("#self#", oS.PathAndQuery)
                            oS.utilReplaceInResponse("#artistName#", currArtist.name)
                            oS.utilReplaceInResponse("#artistAuthor#", System.Environment.UserName)
                            oS.utilReplaceInResponse("#artistUUID#", UUID)
                            ' HtmlEncode escapes markup characters so the user's biography cannot
                            ' break the XML template; the encoded text then goes through
                            ' ZuneHelpers.br2nl.
                            oS.utilReplaceInResponse("#artistBio#", ZuneHelpers.br2nl(HttpUtility.HtmlEncode(currArtist.biography), True))
                            System.Diagnostics.Debug.Print(oS.GetResponseBodyAsString)
                            Debug.Print("Artist: " & UUID & " | Biography served")
                            'If the request is for images, get our "Images" from the dictionary, load 
                            'our instances template, then loop through each image and match with the parent
                            'artist.

                        Case "images"
                            Dim currArtist As ZuneArtist = contentDB.FindArtistByUUID(UUID)

                            Debug.Print("Artist: " & UUID & " | Image list served")

                            ' For an artist not in the database, the server's own image list
                            ' passes through unchanged.
                            If currArtist Is Nothing = False Then
                                ' The entry template carries a #instances# marker where the
                                ' instance template is nested.
                                Dim artistEntries As StreamReader = New StreamReader(Constants.DIR_RESPONDS & "artist_images-entry.xml")
                                Dim artistInstances As StreamReader = New StreamReader(Constants.DIR_RESPONDS & "artist_images-instance.xml")
                                Dim artistEntryTmpl As String = artistEntries.ReadToEnd
                                Dim artistInstanceTmpl As String = artistInstances.ReadToEnd
                                artistEntries.Close()
                                artistInstances.Close()
                                Dim artistEntryRes As String = ""

                                ' The list template's #entries# marker receives the concatenated
                                ' entries built below.
                                oS.LoadResponseFromFile(Constants.DIR_RESPONDS & "artist_images.xml")
                                oS.utilReplaceInResponse("#self#", oS.PathAndQuery)
                                oS.utilReplaceInResponse("#selfNoVersion#", oS.PathAndQuery)

                                For Each artistImage As ZuneImage In contentDB.Images.Values
                                    ' Only this artist's Gallery images are listed; Background and
                                    ' DeviceBackground images are referenced by the general-info
                                    ' case instead.
                                    If artistImage.artistUUID = UUID And artistImage.type = ZuneImageType.Gallery Then
                                        Dim curRes As String = artistEntryTmpl
                                        curRes = curRes.Replace("#entryUUID#", artistImage.UUID)
                                        ' This must come before the instance replacements: the
                                        ' instance template brings in #instanceUUID#, #imageURI#
                                        ' and the size markers, which the following lines fill.
                                        ' Reversing the order would leave them unfilled. Entry and
                                        ' instance share the image's UUID.
                                        curRes = curRes.Replace("#instances#", artistInstanceTmpl)
                                        curRes = curRes.Replace("#instanceUUID#", artistImage.UUID)
                                        curRes = curRes.Replace("#imageURI#", artistImage.URI)
                                        curRes = curRes.Replace("#imageFormat#", "PNG")
                                        ' The pixel sizes become strings through implicit
                                        ' conversion.
                                        curRes = curRes.Replace("#imageWidth#", artistImage.TempImage.Width)
                                        curRes = curRes.Replace("#imageHeight#", artistImage.TempImage.Height)
                                        artistEntryRes &= curRes
                                    End If
                                Next
                                ' With no matching Gallery images this inserts an empty string,
                                ' giving an empty list.
                                oS.utilReplaceInResponse("#entries#", artistEntryRes)
                            End If

                        ' Reached by a trailing slash after the artist UUID.
                        Case ""
                            Dim currArtist As ZuneArtist = contentDB.FindArtistByUUID(UUID)
                            If currArtist Is Nothing Then Exit Sub
                            oS.LoadResponseFromFile(Constants.DIR_RESPONDS & "artist.xml")
                            oS.utilReplaceInResponse("#self#", oS.PathAndQuery)
                            oS.utilReplaceInResponse("#artistUUID#", currArtist.uuid)
                            oS.utilReplaceInResponse("#artistName#", currArtist.name)

                            Dim bgImage As ZuneImage = Nothing
                            Dim devBgImage As ZuneImage = Nothing
                            ' If several images of one type belong to the artist, the last one the
                            ' dictionary yields wins.
                            For Each item As ZuneImage In contentDB.Images.Values
                                If item.artistUUID = currArtist.uuid Then
                                    If item.type = ZuneImageType.Background Then
                                        bgImage = item
                                    ElseIf item.type = ZuneImageType.DeviceBackground Then
                                        devBgImage = item
                                    End If
                                End If
                            Next

                            ' With no such image, the marker stays in the response as literal
                            ' text.
                            If bgImage IsNot Nothing Then oS.utilReplaceInResponse("#imageBackgroundUUID#", bgImage.UUID)
                            If devBgImage IsNot Nothing Then oS.utilReplaceInResponse("#imageDeviceBackgroundUUID#", devBgImage.UUID)

                            Debug.Print("Artist: " & UUID & " | General info served")
                    End Select
                End If

            ' Serves image bytes for UUIDs known to the database; other UUIDs get the server's
            ' image.
            Case "image.catalog.zune.net"
                'The request we are wanting to take care of
                Dim UUID As String = ZuneHelpers.regex_UUID.Match(oS.PathAndQuery).Value
                If contentDB.Images.ContainsKey(UUID) Then
                    ' Local images are read straight from the file path in URI; remote ones are
                    ' served from their temporary copy named after the UUID with an .img extension
                    ' in DIR_TEMP.
                    If contentDB.Images(UUID).isLocal = True Then
                        oS.LoadResponseFromFile(contentDB.Images(UUID).URI)
                    Else
                        Dim imgSel As Image
                        imgSel = contentDB.Images(UUID).TempImage
                        oS.LoadResponseFromFile(Constants.DIR_TEMP & contentDB.Images(UUID).UUID & ".img")
                    End If
                End If

            Case "info.music.metaservices.microsoft.com"
                ' Only CD metadata queries are answered; the artist name comes from the XML the
                ' client posts.
                If oS.PathAndQuery.Contains("getmdrcd.aspx") Then
                    Dim mdrCD As XmlDocument = New XmlDocument()
                    ' With no resolver, parsing the client's body fetches no external DTDs or
                    ' entities.
                    mdrCD.XmlResolver = Nothing
                    mdrCD.LoadXml(oS.GetRequestBodyAsString)
                    With mdrCD
                        ' Both XPaths start with //, so METADATA may appear at any depth and only
                        ' the first match is used.
                        Dim requestID As String = mdrCD.SelectSingleNode("//METADATA/MDQ-CD/mdqRequestID").InnerText
                        Dim infoArtist As String = mdrCD.SelectSingleNode("//METADATA/MDQ-CD/album/artist/text").InnerText

                        ' Artists is looked up by the artist name as sent, not by UUID; unknown
                        ' names leave the server's response in place.
                        If contentDB.Artists.ContainsKey(infoArtist) Then
                            Dim artistRef As ZuneArtist = contentDB.Artists(infoArtist)
                            oS.LoadResponseFromFile(Constants.DIR_RESPONDS & "artist_metadata.xml")
                            oS.utilReplaceInResponse("#requestID#", requestID)
                            oS.utilReplaceInResponse("#provider#", dataProvider)
                            oS.utilReplaceInResponse("#artistName#", artistRef.name)
                            ' The artist's fakeAlbumID fills the album ID slot of the metadata
                            ' reply.
                            oS.utilReplaceInResponse("#aID#", artistRef.fakeAlbumID)
                        End If

                    End With
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clear our cache
    ''' </summary>
    Public Sub ClearCache()
        ' Targets the current user's Temporary Internet Files folder and walks it recursively
        ' through ClearFolder.
        ClearFolder(New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)))
    End Sub

    ''' <summary>
    ''' Helps clear our cache
    ''' </summary>
    Private Sub ClearFolder(ByVal diPath As DirectoryInfo)
        ' Deletes files first, then recurses into subfolders; the folders themselves are left in
        ' place.
        For Each file As FileInfo In diPath.GetFiles
            Try
                ' index.dat is skipped because WinINet keeps it open. The empty Catch swallows
                ' each failed delete, so one locked file does not stop the sweep.
                If file.Name <> "index.dat" Then
                    file.Delete()
                End If
            Catch : End Try
        Next
        For Each dir As DirectoryInfo In diPath.GetDirectories
            ClearFolder(dir)
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the native WinINet cache entry structure field for field, so sequential layout and
    ''' these field types must match it exactly. The pointer fields point into the same buffer the
    ''' enumeration functions fill.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Charset:=CharSet.Auto)> _
    Public Structure INTERNET_CACHE_ENTRY_INFO
        Public dwStructSize As Integer
        Public lpszSourceUrlName As IntPtr
        Public lpszLocalFileName As IntPtr
        Public CacheEntryType As Integer
        Public dwUseCount As Integer
        Public dwHitRate As Integer
        Public dwSizeLow As Integer
        Public dwSizeHigh As Integer
        Public LastModifiedTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Public ExpireTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Public LastAccessTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Public LastSyncTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Public lpHeaderInfo As System.IntPtr
        Public dwHeaderInfoSize As Integer
        Public lpszFileExtension As IntPtr
        Public dwExemptDelta As Integer
    End Structure

End Class
