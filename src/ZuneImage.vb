Imports System.IO
Imports System.Web

<Serializable()> _
Public Class ZuneImage
    Public UUID As String
    Public artistUUID As String
    Public URI As String
    Public isLocal As Boolean
    Public type As ZuneImageType = ZuneImageType.Gallery

    Private _tmpImage As Drawing.Image

    ''' <summary>
    ''' Built once and cached in _tmpImage until UpdateTemp clears it. A missing local file or an
    ''' unreachable URI yields the shared error bitmap.
    ''' </summary>
    Public ReadOnly Property TempImage() As Drawing.Image
        Get
            If _tmpImage Is Nothing Then
                If isLocal Then
                    If IO.File.Exists(URI) Then
                        ' GDI+ reads the stream for the image's whole life, so it is a copy in
                        ' memory that is never closed, not the file.
                        Dim fs As New MemoryStream(IO.File.ReadAllBytes(URI))
                        _tmpImage = Drawing.Image.FromStream(fs)
                    Else
                        _tmpImage = My.Resources._error
                    End If
                Else
                    Dim webClient As New Net.WebClient
                    ' The cached copy in the temp folder, named after UUID, is used whenever it
                    ' exists.
                    If Not IO.File.Exists(Constants.DIR_TEMP & UUID & ".img") Then
                        Dim s = ZuneHelpers.IsURIOnline(URI)
                        If Not s Is Nothing Then
                            Try
                                ' The image is decoded from a copy in memory of the first
                                ' response, then fetched a second time to write the cache file; if
                                ' either step throws, the error bitmap is used.
                                Dim copy As New MemoryStream
                                s.CopyTo(copy)
                                _tmpImage = Drawing.Image.FromStream(copy)

                                webClient.DownloadFile(New Uri(URI), Constants.DIR_TEMP & UUID & ".img")
                            Catch ex As Exception
                                _tmpImage = My.Resources._error
                            Finally
                                s.Close()
                            End Try
                            
                        Else
                            _tmpImage = My.Resources._error
                        End If
                    Else
                        _tmpImage = Drawing.Image.FromFile(Constants.DIR_TEMP & UUID & ".img")
                    End If

                End If
            End If
            Return _tmpImage
        End Get
    End Property

    Public Sub UpdateTemp()
        _tmpImage = Nothing
    End Sub
End Class
