''' <summary>
''' When the form loads, it creates a ZuneLibrary, initializes it from a fixed database file, and
''' calls GetKnownFolders with album and artist ID arrays and Nothing for the rest.
''' </summary>
Public Class frmZuneDB
    Private zuneDB As MicrosoftZuneLibrary.ZuneLibrary

    Private Sub frmZuneDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MsgBox("aaa")
        dbtest()
    End Sub

    Sub dbtest()
        zuneDB = New MicrosoftZuneLibrary.ZuneLibrary()
        Dim albumIDs As String()
        Dim artistIDs As String()
        Dim Successful As Boolean = False
        zuneDB.Initialize("D:\ZuneStore.sdf", Successful)

        zuneDB.GetKnownFolders(albumIDs, artistIDs, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

End Class
