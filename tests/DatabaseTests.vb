Imports System.IO

Public Class DatabaseTests
    <Fact()> _
    Public Sub Save_WritesArtistsAndImagesThatLoadReadsBack()
        Dim file As String = Path.GetTempFileName()
        IO.File.Delete(file)
        Dim db As ZuneDatabase = ZuneDatabase.Load(file)
        Assert.Empty(db.Artists)
        db.AddArtist(New ZuneArtist With {.name = "Saved Artist", .uuid = "11111111-2222-3333-4444-555555555555", .uuidOfficial = True, .biography = "one#br#two"})
        db.Images.Add("66666666-7777-8888-9999-000000000000", New ZuneImage With {.UUID = "66666666-7777-8888-9999-000000000000", .artistUUID = "11111111-2222-3333-4444-555555555555", .URI = "http://example.test/a.png", .type = ZuneImageType.Background})
        Assert.True(db.Save())

        Dim loaded As ZuneDatabase = ZuneDatabase.Load(file)
        Assert.Equal(file, loaded.dbFile)
        Dim artist As ZuneArtist = loaded.Artists("Saved Artist")
        Assert.Equal("11111111-2222-3333-4444-555555555555", artist.uuid)
        Assert.True(artist.uuidOfficial)
        Assert.Equal("one#br#two", artist.biography)
        Dim image As ZuneImage = loaded.Images("66666666-7777-8888-9999-000000000000")
        Assert.Equal("http://example.test/a.png", image.URI)
        Assert.False(image.isLocal)
        Assert.Equal(ZuneImageType.Background, image.type)
        Assert.Same(artist, loaded.FindArtistByUUID(image.artistUUID))

        Dim moved As String = file & ".moved"
        IO.File.Move(file, moved)
        Assert.Equal(moved, ZuneDatabase.Load(moved).dbFile)
        IO.File.Delete(moved)
    End Sub
End Class
