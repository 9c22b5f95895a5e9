' Stand-in for ZuneDBApi, the Zune software's library; not the real library. It opens no
' database and knows no folders, so the program's library test runs without the Zune software.
' Its build folder, with the empty Zune.exe placeholder beside it, serves as the Zune software
' folder that the settings dialog asks for.
Public Class ZuneLibrary
    Public Sub Initialize(ByVal databasePath As String, ByRef success As Boolean)
        success = IO.File.Exists(databasePath)
    End Sub

    Public Sub GetKnownFolders(ByRef albumIDs As String(), ByRef artistIDs As String(), ByVal ParamArray otherLists() As Object)
        albumIDs = New String() {}
        artistIDs = New String() {}
    End Sub
End Class
