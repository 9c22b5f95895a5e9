' Shared helpers used by the database and image code: UUID creation and scraping, DLL copying from
' the configured software folder, line-break marker conversion, and an HTTP check that hands back
' the open response stream.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Web

Public Class ZuneHelpers

    ' Returns 0 if successful.
    <DllImport("rpcrt4.dll", SetLastError:=True)> _
    Public Shared Function UuidCreateSequential(ByRef id As System.Guid) As Integer

    End Function

    ''' <summary>
    ''' Unanchored, so it finds an 8-4-4-4-12 UUID inside longer text; it also accepts letters
    ''' beyond a–f.
    ''' </summary>
    Public Shared regex_UUID As New Regex("[a-zA-Z0-9]{8}-[a-zA-Z0-9]{4}-[a-zA-Z0-9]{4}-[a-zA-Z0-9]{4}-[a-zA-Z0-9]{12}")

    ''' <summary>
    ''' The UUIDSequential setting chooses the sequential API; a nonzero status shows a message box
    ''' and yields an empty string instead of a UUID.
    ''' </summary>
    Public Shared Function CreateUUID() As String
        Dim gu As Guid
        Dim uuidRes As Integer
        If Not My.Settings.UUIDSequential Then
            gu = Guid.NewGuid
            uuidRes = 0
        Else
            uuidRes = ZuneHelpers.UuidCreateSequential(gu)
        End If

        If uuidRes <> 0 Then
            MsgBox(String.Format("UuidCreateSequential failed: {0}", uuidRes), MsgBoxStyle.Critical, "Create UUID")
            Return ""
        End If

        Return gu.ToString
    End Function

    Public Shared Function GetArtistZuneUUID(ByVal name As String) As String
        Dim wc As New Net.WebClient
        Dim artistUUID As String = ""
        Dim url = "http://social.zune.net/search.aspx?keyword=" & HttpUtility.UrlEncode(name)
        Dim webcontent As String = wc.DownloadString(url)

        Dim iPosition As Integer
        ' Walks backward from just before "#artist#" plus the first word of the name until a
        ' double quote, so for page text "x"ab-12#artist#Foo and name "Foo Bar" it returns
        ' "ab-12". If the marker is absent, IndexOf gives -1, the loop never runs and the result
        ' is empty.
        iPosition = webcontent.IndexOf("#artist#" & name.Split(" ")(0)) - 1
        While iPosition >= 0
            If webcontent.Chars(iPosition).ToString = """" Then
                Exit While
            End If
            artistUUID = webcontent.Chars(iPosition).ToString & artistUUID
            iPosition -= 1
        End While

        Return artistUUID

    End Function


    Public Shared Sub RelocateZuneDLLs()
        'copy zune software dlls that have the same name but are picked up before because application startup folder is ahead in the path where windows looks to find dlls
        Dim files() As String = Directory.GetFiles(My.Settings.softwareDir)
        For i As Integer = 0 To files.Length - 1
            Dim fileName As String = files(i)
            ' GetFiles is not recursive, and any name containing ".dll" is copied, overwriting
            ' existing files.
            If fileName.Contains(".dll") Then
                File.Copy(fileName, Application.StartupPath & "\" & Path.GetFileName(fileName), True)
            End If

        Next

    End Sub

    Public Shared Function nl2br(ByVal source As String) As String
        Return Replace(source, vbCrLf, "#br#")
    End Function
    Public Shared Function br2nl(ByVal source As String, Optional ByVal doubled As Boolean = False) As String
        ' Only paired markers become one line break; single "#br#" markers stay.
        If doubled Then
            Return Replace(source, "#br##br#", vbCrLf)
        Else
            Return Replace(source, "#br#", vbCrLf)
        End If

    End Function

    ''' <summary>
    ''' Returns the open stream only for status 200, leaving the caller to close it; any other
    ''' status or exception gives Nothing.
    ''' </summary>
    Public Shared Function IsURIOnline(ByVal uri As String) As IO.Stream
        Dim theURI As New System.Uri(uri)
        Dim request As Net.HttpWebRequest = Net.WebRequest.Create(theURI)
        Dim response As Net.HttpWebResponse
        Try
            response = request.GetResponse
            request = Nothing
            If response.StatusCode = Net.HttpStatusCode.OK Then
                Return response.GetResponseStream
            Else
                response.Close()
                Return Nothing
            End If
        Catch ex As Exception
            request = Nothing
            Return Nothing
        End Try
    End Function

End Class
