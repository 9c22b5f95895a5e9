''' <summary>
''' Defines the artist records and the XML-persisted database that holds them with images.
''' ZuneDatabase.Load returns a database bound to a file path, callers add or look up artists, and
''' Save writes the whole object back to the remembered dbFile.
''' </summary>
Public Class ZuneArtist
    Public name As String
    Public biography As String
    Public uuid As String
    Public uuidOfficial As Boolean

    Public fakeAlbumID As String = "R   190631"

End Class

<Serializable()> _
Public Class ZuneDatabase
    Public dbFile As String
    Public Artists As New SerializableDictionary(Of String, ZuneArtist)
    Public Images As New SerializableDictionary(Of String, ZuneImage)

    Public Shared Function Load(ByVal file As String) As ZuneDatabase
        Dim db As New ZuneDatabase
        Dim xs As New Xml.Serialization.XmlSerializer(GetType(ZuneDatabase))
        db.dbFile = file

        ' A missing or empty file is not an error: the caller gets an empty database that Save
        ' will write to this path.
        If Not IO.File.Exists(file) OrElse IO.File.ReadAllText(file) = "" Then
            Return db
        End If

        Dim fs As New IO.FileStream(file, IO.FileMode.Open)
        Try
            db = CType(xs.Deserialize(fs), ZuneDatabase)
        Finally
            fs.Close()
        End Try
        ' The file may have been moved since it was saved, so the path it was read from wins over
        ' the stored one.
        db.dbFile = file
        Return db
    End Function

    Public Function Save() As Boolean
        Return Save(dbFile)
    End Function

    Public Function Save(ByVal file As String) As Boolean
        If Not IO.File.Exists(file) Then
            IO.File.Create(file).Close()
        End If

        Dim xs As New Xml.Serialization.XmlSerializer(GetType(ZuneDatabase))


        ' The StreamWriter truncates the file, so the whole database is rewritten; True only means
        ' nothing threw, since exceptions reach the caller.
        Dim fs As IO.StreamWriter = New IO.StreamWriter(file)
        xs.Serialize(fs, Me)
        fs.Close()
        Return True

    End Function

    Public Function AddArtist(ByVal newArtist As ZuneArtist) As Boolean
        ' Names are the dictionary keys, so a duplicate is caught here with a message box and
        ' False rather than letting Artists.Add throw.
        For Each art In Artists.Keys
            If newArtist.name = art Then
                MsgBox("There's already an artist with the same name present.", MsgBoxStyle.Critical, "Adding Artist failed...")
                Return False
            End If
        Next

        Artists.Add(newArtist.name, newArtist)
        Return True
    End Function

    ''' <summary>
    ''' Linear scan returning the first artist with a matching uuid, or Nothing.
    ''' </summary>
    Public Function FindArtistByUUID(ByVal uuid As String) As ZuneArtist
        For Each a In Artists.Values
            If a.uuid = uuid Then
                Return a
            End If
        Next
        Return Nothing
    End Function


End Class
